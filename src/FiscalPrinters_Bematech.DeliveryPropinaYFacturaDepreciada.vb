' Prints three kinds of documents on a Bematech fiscal printer through the Bematech_FI_* calls.
' BM_Delivery and BM_Propina each write a management report line by line with
' Bematech_FI_InformeGerencial, then close it, and return True only when the close returns 1.
' BM_LegalDepreciada issues a fiscal sale in a fixed order: paper check, open the receipt, sell
' each grid row, add an optional surcharge item, start the IGTF closing, record payments, then
' send the footer text and the final close. It keeps its error state in the class-level PFNerror
' flag and calls BM_AnularCupon when a step after a successful open fails. Report lines are cut to
' the isizes width, and invoice footer lines to 38 characters.
Imports System.Threading
Imports System.Text

Partial Public Class FiscalPrinters_Bematech

    ''' <summary>
    ''' detalles is split on "|": element 0 prints as the recipient, element 2 as the address and
    ''' element 3 as the dispatcher, so it needs at least four parts. With fewer parts the indexing
    ''' throws, and the Catch turns that into False. Each grid row prints columns 0 and 2, plus
    ''' notes from columns 12 to 14.
    ''' </summary>
    Friend Function BM_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Int32) As Boolean
        ' With late binding, an Obji that is not a DataGridView throws here, before the Try, so
        ' the exception reaches the caller instead of becoming False.
        Dim DGS As DataGridView = Obji
        Try
            Dim sw As Integer
            Dim intRetorno As Short
            Dim strMensaje As String

            Dim det(0) As String
            det = Split(detalles, "|")
            ' Every line is cut to isizes characters and ends with vbNewLine, so isizes acts as
            ' the printable width of the report.
            strMensaje = Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left(" Fecha: " & fechaemite, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)

            strMensaje = Left("Recibe: " & det(0), isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("Despachar en: " & det(2), isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            ' "Despachar en: " takes 14 characters, so the first line carries isizes - 14 address
            ' characters. Mid is 1-based: with isizes 40, the second line starts at character 27
            ' and the third at character 67.
            If det(2).Length > isizes - 14 Then
                strMensaje = Mid(det(2), isizes - 13, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(strMensaje)
            End If
            If det(2).Length > (isizes - 14) + isizes Then
                strMensaje = Mid(det(2), (isizes - 13 + isizes), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(strMensaje)
            End If
            strMensaje = Left("[- Productos Despachados en Pedido -]", isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)

            For sw = 0 To DGS.Rows.Count - 1
                ' The text is padded with isizes - 14 spaces before it is cut to isizes. An isizes
                ' below 14 makes Space throw, and the method returns False.
                strMensaje = Left(DGS.Item(0, sw).Value & "-" & DGS.Item(2, sw).Value & Space(isizes - 14), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(strMensaje)
                ' Columns 12, 13 and 14 each hold an optional note, and only the text after the
                ' first "|" is printed. Appending "|" before Split guarantees that element 1
                ' exists: "1|Sin sal" prints "Sin sal", while "abc" becomes "abc|" and prints "***
                ' " with nothing after it. The note is capped at 40 characters whatever isizes is.
                If (DGS.Item(12, sw).Value <> "") Then
                    Dim ark1 As String() = Split((DGS.Item(12, sw).Value & "|"), "|")
                    strMensaje = "*** " & Left(ark1(1), 40) & vbNewLine
                    Bematech_FI_InformeGerencial(strMensaje)
                End If
                If (DGS.Item(13, sw).Value <> "") Then
                    Dim ark1 As String() = Split((DGS.Item(13, sw).Value & "|"), "|")
                    strMensaje = "*** " & Left(ark1(1), 40) & vbNewLine
                    Bematech_FI_InformeGerencial(strMensaje)
                End If
                If (DGS.Item(14, sw).Value <> "") Then
                    Dim ark1 As String() = Split((DGS.Item(14, sw).Value & "|"), "|")
                    strMensaje = "*** " & Left(ark1(1), 40) & vbNewLine
                    Bematech_FI_InformeGerencial(strMensaje)
                End If
            Next
            strMensaje = StrDup(isizes, "-") & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            ' The row of underscores after the label leaves room for the delivery cost to be
            ' written by hand. StrDup throws for an isizes below 24, which also ends in False.
            strMensaje = Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("Despachado por: " & det(3).ToUpper, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = "  "
            Bematech_FI_InformeGerencial(strMensaje)

            ' Only a return value of 1 counts as success.
            intRetorno = Bematech_FI_CierraInformeGerencial()
            If intRetorno <> 1 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ' An exception from any line or from the close, such as a bad index or width, returns
            ' False.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a tip receipt with the recipient nmeson, the tip in the Mone and Monex1 currencies, a
    ''' total in Mone and the document number ndoc. Unlike in BM_Delivery, most of these lines are
    ''' sent without vbNewLine.
    ''' </summary>
    Friend Function BM_Propina(ByVal nmeson As String, ByVal TotalpropinaA As Double, ByVal TotalpropinaB As Double, ByVal TotalpropinaMain As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Int32) As Boolean
        Dim Sr As Boolean = True
        Try
            Dim strMensaje As String
            Dim intRetorno As Short
            strMensaje = Left(":: RECIBI PROPINA ::", isizes) & vbNewLine
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = StrDup(isizes, "-")
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left(" Fecha: " & fechaemite, isizes)
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes)
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("Recibe: " & nmeson, isizes)
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = StrDup(isizes, "-")
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("- Propina en " & Mone.ToString & " " & TotalpropinaA, isizes)
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("- Propina en " & Monex1.ToString & " " & TotalpropinaB, isizes)
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("Total Propinas " & Mone.ToString & " " & TotalpropinaMain, isizes)
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = Left("Por documento # " & ndoc, isizes)
            Bematech_FI_InformeGerencial(strMensaje)

            ' The two lines of two spaces add blank space before the report is closed.
            strMensaje = "  "
            Bematech_FI_InformeGerencial(strMensaje)
            strMensaje = "  "
            Bematech_FI_InformeGerencial(strMensaje)


            intRetorno = Bematech_FI_CierraInformeGerencial()
            If intRetorno <> 1 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the invoice from grid rows: quantity in column 0, code in column 1, description in
    ''' column 2, unit price in column 3, tax name in column 5 and unit in column 6. prdes is a
    ''' percentage discount applied to each unit price, and a Tot_Recargo above 0 adds a service
    ''' line. Cond_pago without IGTF prints one credit payment. The result is True only after the
    ''' final close succeeds.
    ''' </summary>
    Friend Function BM_LegalDepreciada(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal NmontoIGTF As Double) As Boolean
        ' As in BM_Delivery, this cast sits outside the Try, so a wrong Obji type reaches the
        ' caller as an exception.
        Dim DGS As DataGridView = Obji
        Dim sw As Integer
        Dim pre As Double
        Dim MiConst As New StringBuilder
        PFNerror = False
        Dim Sr As Boolean
        ' BM_Papel must return True before anything is sent, and then BM_AnularCupon runs before
        ' the new receipt is opened. When BM_Papel returns False, a message is shown and the
        ' method returns False.
        Sr = BM_Papel()
        If Sr Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        If PFNerror Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error de Impresora")
            Return False
        End If
        Sr = False
        Dim ifuncReturn As Integer = 0
        Dim MiNFis As String, MiDires As String
        ' VB compares a String with Nothing as if Nothing were "". A null or an empty cii
        ' therefore opens an anonymous receipt. Any other value sends the buyer ID, the name and
        ' an address made of diri and tili joined by a space.
        If cii <> Nothing Then
            MiDires = diri & " " & tili
            ifuncReturn = Bematech_FI_AbreComprobanteDeVentaEx(cii, clinti, MiDires)
        Else
            MiNFis = ""
            ifuncReturn = Bematech_FI_AbreCupon(MiNFis)
        End If
        ' A failed open sets PFNerror and returns False without a message or BM_AnularCupon. After
        ' a successful open, BM_NumeroFCT runs before any item is sent.
        If ifuncReturn <> 1 Then
            PFNerror = True
            Return False
        Else
            BM_NumeroFCT()
        End If
        Try
            Dim ark As String
            Dim MicadFis As Integer
            Dim MiuniMedi As String
            Dim MiDesPro As String
            Dim MiCant As String
            For sw = 0 To DGS.Rows.Count - 1
                ' The column 5 tax name is mapped to a printer tax code. DevTaxNameSTR(0), index 4
                ' (which is never compared) and any unmatched name give "II". Indices 1 to 3 give
                ' the rate formatted "00.00", so 16 becomes "16.00", and index 5 gives "PP".
                If DGS.Item(5, sw).Value = DevTaxNameSTR(0) Then
                    ark = "II"
                ElseIf DGS.Item(5, sw).Value = DevTaxNameSTR(1) Then
                    ark = Format(Iva1, "00.00")
                ElseIf DGS.Item(5, sw).Value = DevTaxNameSTR(2) Then
                    ark = Format(Iva2, "00.00")
                ElseIf DGS.Item(5, sw).Value = DevTaxNameSTR(3) Then
                    ark = Format(Iva3, "00.00")
                ElseIf DGS.Item(5, sw).Value = DevTaxNameSTR(5) Then
                    ark = "PP"
                Else
                    ark = "II"
                End If
                pre = CDbl(DGS.Item(3, sw).Value)
                ' The discount is taken per unit price: a price of 100 with prdes 10 gives an
                ' ivadescuento of 10 and a price of 90, before My_Formati applies decTot.
                Dim ivadescuento As Double = My_Formati(((pre * prdes) / 100), decTot, 0)
                pre = pre - ivadescuento
                pre = My_Formati(pre, decTot, 0)
                MiDesPro = CStr(DGS.Item(2, sw).Value) ' valor de la descripcion del producto
                MicadFis = 29 ' Caracteres por renglon
                MiNFis = "" ' Codigo del producto
                MiuniMedi = "I" ' unidad de Medida Numerico I, fraccion de F
                ' The quantity defaults to unit "I" with 0 decimals. It switches to "F" with 3
                ' decimals when the upper-cased column 6 unit differs from DevUniMedidaStr(0).
                MiCant = My_Formati(CDbl(DGS.Item(0, sw).Value), 0, 0) ' cantidad del producto
                ' The product code is sent only when Fis1 is set, and it is cut to 13 characters.
                ' Otherwise the code stays empty.
                If Fis1 Then
                    MiNFis = Left(DGS.Item(1, sw).Value, (13)) 'codigo
                End If
                If UCase(DGS.Item(6, sw).Value) <> DevUniMedidaStr(0) Then
                    MiuniMedi = "F"
                    MiCant = My_Formati(CDbl(DGS.Item(0, sw).Value), 3, 0) ' cantidad del producto
                End If
                ifuncReturn = 0
                ' In the price, "." is replaced by "," to serve as the decimal separator. For the
                ' discount value, commas are stripped from Format(0, "00.00"), so a comma-decimal
                ' culture gives "0000", the same string the surcharge sends.
                ifuncReturn = Bematech_FI_VendeArticulo(MiNFis, Left(MiDesPro, (MicadFis)), ark, MiuniMedi, MiCant, decTot, Replace(My_Formati(pre, 2, 0), ".", ","), "%", Replace(Format(0, "00.00"), ",", ""))
                ' A return of 1 is success, -2 is a bad parameter and -3 is an invalid tax. Any
                ' other code gets a generic message, and every failure is followed by the cancel
                ' notice below.
                If ifuncReturn = 1 Then
                    PFNerror = False
                ElseIf ifuncReturn = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Datos incorrectos")
                    PFNerror = True
                ElseIf ifuncReturn = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbNewLine & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error de validación")
                    PFNerror = True
                End If
                ' A failed item cancels the receipt with BM_AnularCupon and returns False. Items
                ' already accepted are not sent again.
                If PFNerror Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            Next

            Dim descrecar As String
            Dim BMartRecar As String
            Dim canRecar As String
            Dim BMtipRecar As String
            Dim BMstrDes2 As String
            Dim DecValoDes2 As Integer
            Dim BMstrMonto As String
            Dim prrecStr As String
            Dim TipoIVAr As String

            ' The surcharge is sent as one extra item with code "Ser" and a description such as
            ' "SERVICIO (10.00 %)" for a prRec of 10. It uses tax "II", quantity 1 and the amount
            ' Tot_Recargo with a comma decimal, and prdes does not reduce it. Failures are handled
            ' the same way as for items.
            If Tot_Recargo > 0 Then
                prrecStr = Format(CDbl(prRec), "00.00")
                If ifuncReturn <> 1 Then PFNerror = True
                ifuncReturn = 0
                BMartRecar = "Ser"
                descrecar = "SERVICIO" & " " & "(" & prrecStr & " %" & ")"
                TipoIVAr = "II"
                MiuniMedi = "I"
                canRecar = 1
                DecValoDes2 = 2
                BMstrMonto = Replace(Format(Tot_Recargo, "0.00"), ".", ",")
                BMtipRecar = "%"
                BMstrDes2 = "0000"
                ifuncReturn = Bematech_FI_VendeArticulo(BMartRecar, descrecar, TipoIVAr, MiuniMedi, canRecar, DecValoDes2, BMstrMonto, BMtipRecar, BMstrDes2)
                If ifuncReturn = 1 Then
                    PFNerror = False
                ElseIf ifuncReturn = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Datos incorrectos")
                    PFNerror = True
                ElseIf ifuncReturn = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbNewLine & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error de validación")
                    PFNerror = True
                End If
                If PFNerror Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            End If
            ifuncReturn = 0
            ' This runs even with no IGTF, sending "0". A failure or exception sets PFNerror, so the
            ' receipt is cancelled at the close check.
            Try
                If NmontoIGTF > 0 Then
                    ' This amount is formatted "0.00" without replacing "." by ",", unlike the
                    ' item prices.
                    BMstrDes2 = Format(NmontoIGTF, "0.00")
                    ifuncReturn = Bematech_FI_IniciaCierreCuponIGTF(BMstrDes2)
                Else
                    BMstrDes2 = CStr(0)
                    ifuncReturn = Bematech_FI_IniciaCierreCuponIGTF(BMstrDes2)
                End If
                If ifuncReturn <> 1 Then PFNerror = True
            Catch ex As Exception
                PFNerror = True
            End Try

            ifuncReturn = 0
            ' A credit sale without IGTF is recorded as a single "CREDITO" payment of Mipago1,
            ' described as "Vence " plus FechaVence. Every other case goes through
            ' Bm_MediosdePagos, and its True is mapped to the code 1. Each payment path pauses 50
            ' ms before the result is checked.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    Sr = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                    Thread.Sleep(50)
                    If Sr Then
                        ifuncReturn = 1
                    End If
                Else
                    BMstrDes2 = "CREDITO"
                    BMstrMonto = Format(Mipago1, "0.00")
                    BMtipRecar = "Vence " & FechaVence
                    ifuncReturn = Bematech_FI_EfectuaFormaPagoDescripcionForma(BMstrDes2, BMstrMonto, BMtipRecar)
                    Thread.Sleep(50)
                End If
            Else
                Sr = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                Thread.Sleep(50)
                If Sr Then
                    ifuncReturn = 1
                End If
            End If

            ' PFNerror may already be set by the IGTF step. A failure in either step shows the
            ' return code in the message title, cancels the receipt and returns False.
            If ifuncReturn <> 1 Then PFNerror = True
            If PFNerror Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error # " & ifuncReturn)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            ' The footer is built in this order: global discount, an exchange-rate note when Fis8
            ' is set, mensajeNuevo with PedNum, payment details, FisMsgDynamic and then
            ' Transporte. Only the first two pieces end with vbNewLine.
            MiConst.Length = 0
            If prdes > 0 Then
                Dim descexces1 As String
                descexces1 = Format(prdes, "00.00")
                MiConst.Append(Left("Descuento Global: % " & descexces1 & " - " & Tot_Desc, 38) & vbNewLine)
            End If
            If Fis8 Then
                MiConst.Append(Left(ColetillaTasaCambioFiscal(MontoTotalPropio, 0), 38) & vbNewLine)
            End If
            If mensajeNuevo <> Nothing Then
                MiConst.Append(Left(mensajeNuevo & "  " & PedNum, 38))
            End If
            ' The extra payment text from BM_ExtraDatosdePagos is appended only when it is not
            ' empty.
            Dim MontosPagadosDetX As String = BM_ExtraDatosdePagos(MontosPagadosDet)
            If MontosPagadosDetX <> "" Then
                MiConst.Append(MontosPagadosDetX)
            End If
            ' FisMsgDynamic is printed only when it is longer than 2 characters, in up to two
            ' 38-character pieces. Left gives characters 1 to 38 and Mid gives 39 to 76, so a
            ' 50-character message prints as 38 plus 12 characters, and anything past 76 is
            ' dropped.
            If (FisMsgDynamic.Length > 2) Then
                MiConst.Append(Left(FisMsgDynamic.ToString, 38))
                If (FisMsgDynamic.Length > 38) Then
                    MiConst.Append(Mid(FisMsgDynamic.ToString, 39, 38))
                End If
            End If
            ' Transporte is split the same way, and a null or empty value is skipped by the
            ' comparison with Nothing.
            If Transporte <> Nothing Then
                MiConst.Append(Left(Transporte, 38))
                If (Transporte.Length > 38) Then
                    MiConst.Append(Mid(Transporte, 39, 38))
                End If
            End If

            ifuncReturn = 0
            BMstrMonto = MiConst.ToString
            ' The whole footer goes to the final close as one string, and only a return of 1
            ' counts as success.
            ifuncReturn = Bematech_FI_FinalizarCierreCupon(BMstrMonto)
            If ifuncReturn <> 1 Then PFNerror = True
            If PFNerror Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error # " & ifuncReturn)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            If Not PFNerror Then
                ' BM_RJ11 runs only after a successful finalize, right before True is returned.
                BM_RJ11()
                Return True
            End If
            Return False
        Catch ex As Exception
            ' Any exception shows its message and then the cancel notice. It then calls
            ' BM_AnularCupon, sets PFNerror and returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        Finally

        End Try
    End Function

End Class
