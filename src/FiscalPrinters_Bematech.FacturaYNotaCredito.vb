' Sends a sale receipt (BM_Legal) or a credit note (BM_LegNotaCr) to the fiscal printer through
' the library's Bematech_FI_ calls, using the rows of a DataGridView plus totals, customer data
' and payment arrays. Both functions follow the same fixed order: check paper and cancel any open
' document, open the new document, register each grid row as an item, add an optional surcharge
' line, start the close with an optional percent discount and the IGTF amount, register payments,
' then finish with a footer built in a StringBuilder. The shared PFNerror flag records failure
' across these steps, and each function also returns True or False. Once the document is open, any
' step that sets PFNerror leads to BM_AnularCupon and a False result. The sale footer can carry
' operator and FisMsgDynamic lines that the credit note omits, and only the sale calls BM_RJ11
' after a successful close.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO.Ports
Imports System.Threading

Partial Public Class FiscalPrinters_Bematech

    ''' <summary>
    ''' Returns True only when every printer step through FinalizarCierreCupon returned 1. Obji must
    ''' be a DataGridView; per row, column 0 gives the quantity text cant1, column 1 the code,
    ''' column 2 the description, column 3 the price, column 5 the tax name and column 6 the unit
    ''' name. Tot_Desc, FechaEmite, vendedor, CajasBul, nota1 and nota2 are not read in this
    ''' function.
    ''' </summary>
    Friend Function BM_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim i As Double
        Dim dgw As DataGridView = CType(Obji, DataGridView)
        Dim trfact1 As New Text.StringBuilder
        ' PFNerror is shared class state, so it is cleared first to keep an earlier call's failure
        ' from stopping this one.
        PFNerror = False
        Dim pp As Boolean
        ' When BM_Papel returns True, any document still open is cancelled before a new one
        ' starts; a False result shows the not-responding message and returns before anything is
        ' opened.
        pp = BM_Papel()
        If pp = True Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        If PFNerror = True Then
            MsgBox("¡La impresora No responde!", vbCritical, "Error de Impresora")
            Return False
        End If
        pp = False
        Dim resp As Integer = 0
        ' VB compares a string to Nothing as an empty string, so an empty cii also takes the
        ' plain-receipt branch. A non-empty cii opens a receipt carrying cii, clinti and diri
        ' joined to tili by one space.
        If cii <> Nothing Then
            resp = Bematech_FI_AbreComprobanteDeVentaEx(cii, clinti, diri & " " & tili)
        Else
            resp = Bematech_FI_AbreCupon("")

        End If
        ' Across this file, a library call succeeds only when it returns 1. A failed open returns
        ' at once, without calling BM_AnularCupon.
        If resp <> 1 Then
            PFNerror = True
            Return False
        End If
        BM_NumeroFCT()
        Try
            Dim cant1 As String
            Dim codgra1 As String
            Dim valor As String
            ' Each grid row becomes one item. The first row that fails cancels the document and
            ' returns, so no later row is sent.
            For i1 As Integer = 0 To dgw.Rows.Count - 1
                ' The tax name in column 5 is matched against DevTaxNameSTR entries 0, 1, 2, 3 and
                ' 5. Entries 1 to 3 send their rate as two digits and two decimals, so a rate of 8
                ' becomes "08.00" (with the culture's separator); entry 5 sends "PP"; entry 0,
                ' entry 4 and any unmatched name send "II".
                If dgw.Item(5, i1).Value = DevTaxNameSTR(0) Then
                    codgra1 = "II"
                ElseIf dgw.Item(5, i1).Value = DevTaxNameSTR(1) Then
                    codgra1 = Format(Iva1, "00.00")
                ElseIf dgw.Item(5, i1).Value = DevTaxNameSTR(2) Then
                    codgra1 = Format(Iva2, "00.00")
                ElseIf dgw.Item(5, i1).Value = DevTaxNameSTR(3) Then
                    codgra1 = Format(Iva3, "00.00")
                ElseIf dgw.Item(5, i1).Value = DevTaxNameSTR(5) Then
                    codgra1 = "PP"
                Else
                    codgra1 = "II"
                End If
                ' The column-3 price goes through My_Formati with decTot and is kept as a Double.
                ' It is later sent with 2 as the format argument and with its decimal point turned
                ' into a comma.
                i = dgw.Item(3, i1).Value
                i = My_Formati(i, decTot)
                Dim descri1 As String = dgw.Item(2, i1).Value
                Dim enero As Integer = 29
                Dim cbarra As String = ""
                Dim unimed1 As String = "I"
                ' By default the quantity uses My_Formati's default format and unit "I". When the
                ' upper-cased column-6 unit differs from DevUniMedidaStr(0), the unit becomes "F"
                ' and the quantity is formatted with 3 as the second argument.
                cant1 = My_Formati(dgw.Item(0, i1).Value)
                ' The column-1 code is sent only when Fis1 is set, cut to 13 characters; otherwise
                ' the code stays empty.
                If Fis1 = True Then cbarra = Left(dgw.Item(1, i1).Value, 13)
                If UCase(dgw.Item(6, i1).Value) <> DevUniMedidaStr(0) Then
                    unimed1 = "F"
                    cant1 = My_Formati(dgw.Item(0, i1).Value, 3)
                End If


                resp = 0
                valor = Left(descri1, enero) ' Descripción del Articulo maximo 29
                ' The arguments are code, description, tax code, unit, quantity, decTot, price,
                ' "%" and a zero discount. Format(0, "00.00") gives "00,00" under a comma culture,
                ' and removing the comma gives "0000"; under a dot culture the value stays
                ' "00.00".
                resp = Bematech_FI_VendeArticulo(cbarra, valor, codgra1, unimed1, cant1, decTot, Replace(My_Formati(i, 2), ".", ","), "%", Replace(Format(0, "00.00"), ",", ""))

                ' -2 and -3 get their own messages and every other code gets a generic one. Any
                ' code other than 1 sets PFNerror, which triggers the cancel just below.
                If resp = 1 Then
                    PFNerror = False
                ElseIf resp = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", vbCritical, "Datos incorrectos")
                    PFNerror = True
                ElseIf resp = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf _
                           & "El IVA agregado a este producto no es valido", vbCritical, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", vbCritical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", vbCritical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            Next
            ' With prRec 10 and Tot_Recargo 12.5, a dot culture gives the description "SERVICIO
            ' (10.00 %)" and the price "12,50". The line is sent under code "Ser" as untaxed "II",
            ' unit "I", quantity 1 with 2 decimals and a "0000" discount.
            If Tot_Recargo > 0 Then 'Si posee recargo se imprime este
                Dim porce As String = Format(CDbl(prRec), "00.00")
                ' resp still holds the last item's code, which is 1 if the loop finished. With
                ' zero rows it still holds the 1 returned by the open call.
                If resp <> 1 Then PFNerror = True
                resp = 0
                cant1 = "Ser"
                codgra1 = "SERVICIO (" & porce & " %)"
                valor = Replace(Format(Tot_Recargo, "0.00"), ".", ",")
                resp = Bematech_FI_VendeArticulo(cant1, codgra1, "II", "I", 1, 2, valor, "%", "0000")
                If resp = 1 Then
                    PFNerror = False
                ElseIf resp = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", vbCritical, "Datos incorrectos")
                    PFNerror = True
                ElseIf resp = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf _
                           & "El IVA agregado a este producto no es valido", vbCritical, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", vbCritical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", vbCritical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            End If

            resp = 0
            Dim DescuentoEn0 As String 'Descuento antes de las formas de pago
            ' A positive prdes opens the close with a percentage discount "D", "%" and the value
            ' with commas removed, so prdes 5 under a comma culture becomes "05,00" and then
            ' "0500". A failure here only sets PFNerror; cancellation happens at the check after
            ' payments.
            If prdes > 0 Then
                DescuentoEn0 = Format(CDbl(prdes), "00.00")
                codgra1 = "D"
                cant1 = "%"
                valor = Replace(DescuentoEn0, ",", "", 1, -1, CompareMethod.Binary)
                resp = Bematech_FI_IniciaCierreCupon(codgra1, cant1, valor)
                If resp <> 1 Then PFNerror = True
            End If
            Try

                ' IniciaCierreCuponIGTF is called whether or not there is an IGTF amount; when
                ' NmontoIGTF is not positive, the string "0" is sent. An exception from the call
                ' is caught here and only sets PFNerror.
                If NmontoIGTF > 0 Then
                    valor = Format(NmontoIGTF, "0.00")
                    resp = Bematech_FI_IniciaCierreCuponIGTF(valor)
                Else
                    valor = 0
                    resp = Bematech_FI_IniciaCierreCuponIGTF(valor)
                End If
                If resp <> 1 Then PFNerror = True

            Catch ex As Exception
                PFNerror = True
            End Try
            resp = 0
            ' On credit terms without IGTF, a single CREDITO payment of Mipago1 is registered with
            ' "Vence " plus FechaVence as its text. Credit with IGTF and every non-credit sale go
            ' through Bm_MediosdePagos instead, and its True result is turned into resp = 1 so
            ' that one check below covers every path.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    pp = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    ' Each payment step is followed by a 50 ms pause before the next printer
                    ' command.
                    Thread.Sleep(50)
                    If pp = True Then
                        resp = 1
                    End If

                Else
                    valor = "CREDITO"
                    cant1 = Format(Mipago1, "0.00")
                    codgra1 = "Vence " & FechaVence
                    resp = Bematech_FI_EfectuaFormaPagoDescripcionForma(valor, cant1, codgra1)
                    Thread.Sleep(50)
                End If
            Else

                pp = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50)
                If pp = True Then
                    resp = 1
                End If
            End If
            ' This check also catches discount and IGTF failures, because those steps only set
            ' PFNerror. The message title shows the last resp, which is 0 when Bm_MediosdePagos
            ' returned False.
            If resp <> 1 Then PFNerror = True
            If PFNerror = True Then
                MsgBox("Ocurrió un Error al cerrar el documento", vbCritical, "Error # " & resp)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            ' The footer for FinalizarCierreCupon starts empty. Each piece is cut to 38
            ' characters, and only the exchange-rate and operator pieces end with vbCrLf; later
            ' pieces are appended with no separator.
            trfact1.Length = 0
            If Fis8 = True Then
                trfact1.Append(Left(ColetillaTasaCambioFiscal(MontoTotalPropio), 38) & vbCrLf)
            End If
            If OperadorDiariodeTurno <> "" Then
                trfact1.Append(Left("Operador: " & OperadorDiariodeTurno, 38) & vbCrLf)
            End If
            If mensajeNuevo <> Nothing Then
                ' PedNum is joined with two spaces before the 38-character cut. A 37-character
                ' message therefore keeps only one of the spaces and loses the number entirely.
                trfact1.Append(Left(mensajeNuevo & "  " & PedNum, 38))
            End If


            ' The text from BM_ExtraDatosdePagos for MontosPagadosDet is appended in full, without
            ' the 38-character cut.
            Dim aDet As String = BM_ExtraDatosdePagos(MontosPagadosDet)
            If aDet <> "" Then trfact1.Append(aDet)

            ' Only messages longer than 2 characters are printed. Characters 1-38 form one line,
            ' 39-76 a second when the length exceeds 38, and the rest is dropped, so 50 characters
            ' give 38 + 12.
            If FisMsgDynamic.Length > 2 Then
                trfact1.Append(Left(FisMsgDynamic.ToString, 38))
                If FisMsgDynamic.Length > 38 Then
                    trfact1.Append(Mid(FisMsgDynamic.ToString, 39, 38))
                End If
            End If
            ' Transporte gets the same two-piece 38-character split as the message above. An empty
            ' Transporte equals Nothing in VB and is skipped.
            If Transporte <> Nothing Then
                trfact1.Append(Left(Transporte, 38))
                If Transporte.Length > 38 Then
                    trfact1.Append(Mid(Transporte, 39, 38))
                End If
            End If
            resp = 0
            ' A False status leads to cancellation only when PFNerror is already set; with
            ' PFNerror clear, the code goes on to finish the document. Because resp was just set
            ' to 0, this message always shows "Error # 0".
            If BM_VerificaPrinterStatus() = False Then
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error al enviar pre-cierre el documento", vbCritical, "Error # " & resp)
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            End If
            valor = trfact1.ToString
            ' The whole footer is sent in one call, and a code other than 1 cancels the document.
            resp = Bematech_FI_FinalizarCierreCupon(valor)
            If resp <> 1 Then PFNerror = True
            If PFNerror = True Then
                MsgBox("Ocurrió un Error al Finalizar el documento", vbCritical, "Error # " & resp)
                BM_AnularCupon()
                PFNerror = True
                Return False
            Else
                ' BM_RJ11 runs only after a successful close of a sale.
                If PFNerror = False Then
                    BM_RJ11()
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            ' Any exception raised inside the item, payment or footer steps is shown, then the
            ' open document is cancelled and False is returned.
            MsgBox(ex.Message, vbCritical, "Impresora Fiscal")

            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Follows the same steps as BM_Legal, but opens a credit note with AbreNotaDeCredito and uses
    ''' serialprt1. Registro1 to Registro6 are reused throughout as scratch strings for call
    ''' arguments. FechaEmite, vendedor, CajasBul, Tot_Desc and nota2 are not read.
    ''' </summary>
    Friend Function BM_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim i As Double
        Dim dgw As DataGridView = CType(Obji, DataGridView)
        Dim trfact1 As New Text.StringBuilder
        PFNerror = False
        Dim pp As Boolean
        pp = BM_Papel()
        If pp = True Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        If PFNerror = True Then
            MsgBox("¡La impresora No responde!", vbCritical, "Error de Impresora")
            Return False
        End If
        pp = False
        Dim resp As Integer = 0
        ' FechaVence is split into characters 1-2, characters 4-5 and the last two characters
        ' after trimming, so a "dd/mm/yy" value gives dd, mm and yy. The other three are fixed as
        ' "12", "00" and "00". All six go to AbreNotaDeCredito between cii and nota1.
        Dim Registro1 As String = Left(FechaVence.ToString, 2)
        Dim Registro2 As String = Mid(FechaVence.ToString, 4, 2)
        Dim Registro3 As String = Right(Trim(FechaVence.ToString), 2)
        Dim Registro4 As String = "12"
        Dim Registro5 As String = "00"
        Dim Registro6 As String = "00"
        resp = Bematech_FI_AbreNotaDeCredito(clinti, serialprt1, cii, Registro1, Registro2, Registro3, Registro4, Registro5, Registro6, nota1)
        If resp <> 1 Then
            PFNerror = True
            Return False
        End If
        ' Called only after the credit note opened successfully and before any item is sent.
        BM_NumeroNC()
        Try
            Dim cant1 As String
            Dim codgra1 As String
            ' Tax codes, code, quantity and unit follow the same rules as the sale loop.
            For i1 As Integer = 0 To dgw.Rows.Count - 1
                If dgw.Item(5, i1).Value = DevTaxNameSTR(0) Then
                    codgra1 = "II"
                ElseIf dgw.Item(5, i1).Value = DevTaxNameSTR(1) Then
                    codgra1 = Format(Iva1, "00.00")
                ElseIf dgw.Item(5, i1).Value = DevTaxNameSTR(2) Then
                    codgra1 = Format(Iva2, "00.00")
                ElseIf dgw.Item(5, i1).Value = DevTaxNameSTR(3) Then
                    codgra1 = Format(Iva3, "00.00")
                ElseIf dgw.Item(5, i1).Value = DevTaxNameSTR(5) Then
                    codgra1 = "PP"
                Else
                    codgra1 = "II"
                End If
                i = dgw.Item(3, i1).Value
                i = My_Formati(i, decTot)
                Dim descri1 As String = dgw.Item(2, i1).Value
                Dim enero As Integer = 29
                Dim cbarra As String = ""
                Dim unimed1 As String = "I"
                cant1 = My_Formati(dgw.Item(0, i1).Value)
                If Fis1 = True Then cbarra = Left(dgw.Item(1, i1).Value, 13)
                If UCase(dgw.Item(6, i1).Value) <> DevUniMedidaStr(0) Then
                    unimed1 = "F"
                    cant1 = My_Formati(dgw.Item(0, i1).Value, 3)
                End If
                resp = 0
                ' From here on, the date pieces in Registro1 to Registro6 have already been sent
                ' and are overwritten as item arguments.
                Registro6 = Left(descri1, enero) ' Descripción del Articulo maximo 29
                Registro3 = Replace(My_Formati(i, 2), ".", ",", 1, -1, CompareMethod.Binary)
                Registro2 = "%"
                Registro1 = Replace(Format(0, "00.00"), ",", "", 1, -1, CompareMethod.Binary)
                resp = Bematech_FI_VendeArticulo(cbarra, Registro6, codgra1, unimed1, cant1, decTot, Registro3, Registro2, Registro1)
                If resp = 1 Then
                    PFNerror = False
                ElseIf resp = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", vbCritical, "Datos incorrectos")
                    PFNerror = True
                ElseIf resp = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf _
                           & "El IVA agregado a este producto no es valido", vbCritical, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", vbCritical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", vbCritical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            Next
            ' This builds the same service line as in the sale. Registro5 = 1 stores the string
            ' "1" as the quantity argument.
            If Tot_Recargo > 0 Then 'Si posee recargo se imprime este
                Dim porce As String = Format(CDbl(prRec), "00.00")
                If resp <> 1 Then PFNerror = True
                resp = 0
                Registro1 = "Ser"
                Registro2 = "SERVICIO (" & porce & " %)"
                Registro3 = "II"
                Registro4 = "I"
                Registro5 = 1
                Registro6 = Replace(Format(Tot_Recargo, "0.00"), ".", ",")
                resp = Bematech_FI_VendeArticulo(Registro1, Registro2, Registro3, Registro4, Registro5, 2, Registro6, "%", "0000")
                If resp = 1 Then
                    PFNerror = False
                ElseIf resp = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", vbCritical, "Datos incorrectos")
                    PFNerror = True
                ElseIf resp = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf _
                           & "El IVA agregado a este producto no es valido", vbCritical, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", vbCritical, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", vbCritical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            End If
            resp = 0
            Dim DescuentoEn0 As String 'Descuento antes de las formas de pago
            ' The same percent discount as in the sale: prdes 5 under a comma culture is sent as
            ' "0500". A failure only sets PFNerror until the check after payments.
            If prdes > 0 Then
                DescuentoEn0 = Format(CDbl(prdes), "00.00")
                Registro3 = "D"
                Registro2 = "%"
                Registro1 = Replace(DescuentoEn0, ",", "", 1, -1, CompareMethod.Binary)
                resp = Bematech_FI_IniciaCierreCupon(Registro3, Registro2, Registro1)
                If resp <> 1 Then PFNerror = True
            End If
            ' The IGTF amount, or "0", is sent in every case; an exception only sets PFNerror.
            Try

                If NmontoIGTF > 0 Then
                    Registro1 = Format(NmontoIGTF, "0.00")
                    resp = Bematech_FI_IniciaCierreCuponIGTF(Registro1)
                Else
                    Registro1 = 0
                    resp = Bematech_FI_IniciaCierreCuponIGTF(Registro1)
                End If
                If resp <> 1 Then PFNerror = True

            Catch ex As Exception
                PFNerror = True
            End Try
            resp = 0
            ' Payment is chosen as in the sale: CREDITO with "Vence " plus FechaVence only on
            ' credit terms without IGTF, and Bm_MediosdePagos otherwise.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    pp = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Thread.Sleep(50)
                    If pp = True Then
                        resp = 1
                    End If

                Else
                    Registro1 = "CREDITO"
                    Registro2 = Format(Mipago1, "0.00")
                    Registro3 = "Vence " & FechaVence
                    resp = Bematech_FI_EfectuaFormaPagoDescripcionForma(Registro1, Registro2, Registro3)
                    Thread.Sleep(50)
                End If
            Else
                pp = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50)
                If pp = True Then
                    resp = 1
                End If
            End If
            If resp <> 1 Then PFNerror = True
            If PFNerror = True Then
                MsgBox("Ocurrió un Error al cerrar el documento", vbCritical, "Error # " & resp)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            ' The credit-note footer holds only the exchange-rate line, mensajeNuevo with PedNum,
            ' payment details and Transporte, with no operator or FisMsgDynamic text.
            trfact1.Length = 0
            If Fis8 = True Then
                trfact1.Append(Left(ColetillaTasaCambioFiscal(MontoTotalPropio), 38) & vbCrLf)
            End If

            If mensajeNuevo <> Nothing Then
                trfact1.Append(Left(mensajeNuevo & "  " & PedNum, 38))
            End If

            Dim aDet As String = BM_ExtraDatosdePagos(MontosPagadosDet)
            If aDet <> "" Then trfact1.Append(aDet)

            If Transporte <> Nothing Then
                trfact1.Append(Left(Transporte, 38))
                If Transporte.Length > 38 Then
                    trfact1.Append(Mid(Transporte, 39, 38))
                End If
            End If
            resp = 0
            ' As in the sale, a False status cancels only when PFNerror is already set.
            If BM_VerificaPrinterStatus() = False Then
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error al enviar pre-cierre el documento", vbCritical, "Error # " & resp)
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            End If
            Registro3 = trfact1.ToString
            resp = Bematech_FI_FinalizarCierreCupon(Registro3)
            If resp <> 1 Then PFNerror = True
            If PFNerror = True Then
                MsgBox("Ocurrió un Error al Finalizar el documento", vbCritical, "Error # " & resp)
                BM_AnularCupon()
                PFNerror = True
                Return False
            Else
                ' A successful credit note returns True without calling BM_RJ11.
                If PFNerror = False Then Return True
                Return False
            End If
        Catch ex As Exception
            ' An exception shows its message and the cancel message, then the open credit note is
            ' cancelled and False is returned.
            MsgBox(ex.Message, vbCritical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        Finally

        End Try
    End Function


End Class
