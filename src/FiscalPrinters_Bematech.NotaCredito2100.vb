' Prints a credit note on a Bematech fiscal printer from the rows of a DataGridView and returns
' True only when the document finishes. The method checks the printer with BM_Papel and calls
' BM_AnularCupon before opening the note. It then opens the note, sends one item per grid row,
' optionally adds a surcharge item, starts the close with an optional percentage discount,
' registers payments and finalizes with footer text. The shared PFNerror flag records failure.
' Each failure after opening shows a message, calls BM_AnularCupon and returns False, so the calls
' must keep this order.
Imports System.Text
Imports System.Threading

Partial Public Class FiscalPrinters_Bematech

    ''' <summary>
    ''' Obji must be a DataGridView; the cast runs outside the Try, so another type throws to the
    ''' caller. Grid columns read are 0 (formatted into d11), 1 (description), 2 (code), 3 (Item
    ''' value), 5 (tax name) and 6 (unit).
    ''' </summary>
    Friend Function BM_LegNotaCr2100(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, _
                                     ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                                     ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                     ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                     ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                     ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, _
                                     ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                     ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        '/******************************************************************************************************************/
        '/*Notas de Crédito Bematech FS-2100 con detalle
        '/******************************************************************************
        Dim dg As DataGridView = CType(Obji, DataGridView)
        Dim Item As Double
        Dim bufer As New StringBuilder()
        PFNerror = False
        Dim MiTax, cantstr1 As String
        Dim i As Integer
        Dim Resul As Boolean
        Dim EstadoNC As Integer

        ' If BM_Papel reports failure, the method returns False before anything is sent and
        ' without calling BM_AnularCupon.
        Resul = BM_Papel()
        If Resul = True Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        If PFNerror = True Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        Else
            Resul = False
        End If
        EstadoNC = 0

        'Abre Nota de Crédito con el Número de Serie de la Máquina y comienza impresión
        Dim dia4, mes4, ano4 As String

        ' Day, month and year are taken by position, so FechaVence must look like dd/mm/yyyy:
        ' characters 1-2, characters 4-5, and the last two characters of the trimmed text.
        dia4 = Left(FechaVence.ToString, 2)
        mes4 = Mid(FechaVence.ToString, 4, 2)
        ano4 = Right(Trim(FechaVence.ToString), 2)
        Dim wCoo As String = "12"
        Dim wContNotaC As String = "00"
        Dim wContCCF As String = "00"

        EstadoNC = Bematech_FI_AbreNotaDeCredito(clinti, serialprt1, cii, dia4, mes4, ano4, wCoo, wContNotaC, wContCCF, nota1)
        ' Only a status of 1 counts as opened; any other value returns False without calling
        ' BM_AnularCupon.
        If EstadoNC <> 1 Then
            PFNerror = True
            Return False

        Else

            BM_NumeroNC()

            Try
                'Detalle
                For i = 0 To dg.Rows.Count - 1
                    'Determinar el tax
                    If dg.Item(5, i).Value = DevTaxNameSTR(TaxTypes.IVA_E) Then
                        MiTax = "II"
                    ElseIf dg.Item(5, i).Value = DevTaxNameSTR(TaxTypes.IVA_1) Then
                        MiTax = Format(Iva1, "00.00")
                    ElseIf dg.Item(5, i).Value = DevTaxNameSTR(TaxTypes.IVA_2) Then
                        MiTax = Format(Iva2, "00.00")
                    ElseIf dg.Item(5, i).Value = DevTaxNameSTR(TaxTypes.IVA_3) Then
                        MiTax = Format(Iva3, "00.00")
                    ElseIf dg.Item(5, i).Value = DevTaxNameSTR(TaxTypes.Perceciones) Then
                        MiTax = "PP"
                    Else
                        MiTax = "II"
                    End If

                    ' A non-numeric column 3 value throws here and is handled by the Catch below.
                    Item = dg.Item(3, i).Value
                    Item = My_Formati(Item, decTot, 0)

                    Dim codis As String = dg.Item(2, i).Value
                    Dim des1, d10, d11 As String
                    Dim desx_len1 As Integer
                    desx_len1 = 29
                    des1 = ""
                    d10 = "I"
                    d11 = My_Formati(dg.Item(0, i).Value, 0, 0)
                    ' The description is sent only when Fis1 is set, cut to 13 characters;
                    ' otherwise an empty string is sent.
                    If Fis1 Then
                        des1 = Left(dg.Item(1, i).Value, 13)
                    End If

                    ' When the unit differs from DevUniMedidaStr(0), d10 switches from "I" to "F"
                    ' and column 0 is formatted with 3 decimals instead of 0.
                    If UCase(dg.Item(6, i).Value) <> DevUniMedidaStr(0) Then
                        d10 = "F"
                        d11 = My_Formati(dg.Item(0, i).Value, 3, 0)
                    End If

                    EstadoNC = 0

                    ' The code column is cut to 29 characters before sending.
                    cantstr1 = Left(codis, desx_len1)

                    ' The price is formatted to 2 decimals with "." replaced by ",", so 12.5 is
                    ' sent as "12,50"; the last two arguments send a zero discount.
                    EstadoNC = Bematech_FI_VendeArticulo(des1, cantstr1, MiTax, d10, d11, decTot, Replace(My_Formati(Item, 2, 0), ".", ","), "%", Replace(Format(0, "00.00"), ",", ""))

                    ' Status 1 is success, -2 and -3 get specific messages, and any other value
                    ' gets a generic one; all non-1 values set PFNerror.
                    If EstadoNC = 1 Then
                        PFNerror = False
                    ElseIf EstadoNC = -2 Then
                        MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                        PFNerror = True
                    ElseIf EstadoNC = -3 Then
                        MsgBox("Error de valor en el campo IVA" & vbNewLine + "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                        PFNerror = True
                    Else
                        MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                        PFNerror = True
                    End If

                    ' One failed item cancels the whole note through BM_AnularCupon; the rows
                    ' already sent are not kept.
                    If PFNerror = True Then
                        MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                        BM_AnularCupon()
                        PFNerror = True
                        Return False
                    End If
                Next
                ' The surcharge is sent as one extra item with quantity 1, price Tot_Recargo and
                ' the percentage in its label, so prRec = 10 gives "SERVICIO (10.00 %)".
                If Tot_Recargo > 0 Then
                    Dim RE As String = Format(CType(prRec, Double), "00.00")
                    If EstadoNC <> 1 Then
                        PFNerror = True
                    End If

                    EstadoNC = 0

                    EstadoNC = Bematech_FI_VendeArticulo("Ser", "SERVICIO (" & RE & " %)", "II", "I", CStr(1), 2, Replace(Format(Tot_Recargo, "0.00"), ".", ","), "%", "0000")

                    If EstadoNC = 1 Then
                        PFNerror = False
                    ElseIf EstadoNC = -2 Then
                        MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                        PFNerror = True
                    ElseIf EstadoNC = -3 Then
                        MsgBox("Error de valor en el campo IVA" & vbNewLine + "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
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

                'Fin detalle

                EstadoNC = 0
                ' The percentage goes to IniciaCierreCupon with commas removed, so prdes = 5 sends
                ' "05.00". A failure here only sets PFNerror, which is not checked until after
                ' payment.
                If prdes > 0 Then
                    Dim PorcDescf As String = Format(CType(prdes, Double), "00.00")
                    EstadoNC = Bematech_FI_IniciaCierreCupon("D", "%", Replace(PorcDescf, ",", ""))
                    If EstadoNC <> 1 Then
                        PFNerror = True
                    End If
                End If


                EstadoNC = 0
                ' Under Cond_pago without IGTF, a single "CREDITO" payment of Mipago1 is
                ' registered with the due date as its text. In every other case Bm_MediosdePagos
                ' handles payment, and its Boolean result is mapped to status 1 so one check below
                ' covers both paths.
                If Cond_pago Then
                    If NmontoIGTF > 0 Then
                        Resul = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)
                        Thread.Sleep(50)
                        If Resul = True Then
                            EstadoNC = 1
                        End If
                    Else
                        EstadoNC = Bematech_FI_EfectuaFormaPagoDescripcionForma("CREDITO", Format(CType(Mipago1, Double), "0.00"), "Vence " + FechaVence)
                        Thread.Sleep(50)
                    End If
                Else

                    Resul = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio, NmontoIGTF)

                    Thread.Sleep(50)
                    If Resul = True Then
                        EstadoNC = 1
                    End If

                End If

                ' A False from Bm_MediosdePagos leaves EstadoNC at 0, so the error title then
                ' reads "Error # 0".
                If EstadoNC <> 1 Then
                    PFNerror = True
                End If
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & EstadoNC)
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If

                'Termina cierre - Cerrando cliente
                bufer.Length = 0

                bufer.Length = 0
                ' Each footer line is cut to 38 characters, for example "Descuento Global: % 05.00
                ' - 12.5".
                If prdes > 0 Then
                    Dim PorcDesc As String = Format(CType(prdes, Double), "00.00")
                    bufer.Append(Left("Descuento Global: % " & PorcDesc & " - " & Tot_Desc, 38) + vbCrLf)
                End If
                If Fis8 Then
                    bufer.Append(Left(ColetillaTasaCambioFiscal(MontoTotalPropio, 0), 38) + vbCrLf)
                End If

                ' In VB, comparing a string with Nothing also treats "" as Nothing, so an empty
                ' message adds nothing. This line is appended without a trailing vbCrLf.
                If mensajeNuevo <> Nothing Then
                    bufer.Append(Left(mensajeNuevo + "  " + CStr(PedNum), 38))
                End If

                Dim MyInfPie As String = BM_ExtraDatosdePagos(MontosPagadosDet)

                If MyInfPie <> "" Then
                    bufer.Append(MyInfPie)
                End If

                ' Transporte is split into at most two 38-character pieces; text past character 76
                ' is dropped.
                If Transporte <> Nothing Then
                    bufer.Append(Left(Transporte, 38))
                    If Transporte.Length > 38 Then
                        bufer.Append(Mid(Transporte, 39, 38))
                    End If
                End If

                EstadoNC = 0

                ' The footer buffer built above is passed as one string; only status 1 counts as
                ' success.
                EstadoNC = Bematech_FI_FinalizarCierreCupon(bufer.ToString)

                If EstadoNC <> 1 Then
                    PFNerror = True
                End If

                If PFNerror = True Then

                    MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & EstadoNC)
                    BM_AnularCupon()

                    PFNerror = True

                    Return False

                End If

                ' PFNerror is always False when this line is reached, so the method returns True
                ' here.
                If Not PFNerror Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                ' Any exception inside the Try shows its text, cancels the note and returns False.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                BM_AnularCupon()
                PFNerror = True
                Return False
            Finally
            End Try
        End If
    End Function

End Class
