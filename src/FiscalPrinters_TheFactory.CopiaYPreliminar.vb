' Prints two non-fiscal documents as fixed-width text lines through SendCmdToLast: a copy of an
' invoice, credit note or debit note, and a preliminary budget or account detail. Both functions
' run the same sequence: BIO_Iniciopts, a status check that may call BIO_CancelTR, a header
' command whose result decides whether to go on, the body lines, a closing "810   " command whose
' result is returned, and BIO_Closeport. Every line is laid out against the isizes width. Both
' also read class state (Mone, Iva1 to Iva3, IDpais, MyCodeCountry) and a DataGridView passed as
' Object. Exceptions show a message box, call BIO_CancelTR and return False.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO.Ports
Partial Public Class FiscalPrinters_TheFactory



    'FUNCION PARA COPIA DE FACTURA
    Friend Function BIO_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double _
                                  , ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer _
                                  , ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Int16, ByVal itipo As Int16, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim errorfar As Boolean = False

        BIO_Iniciopts()

        ' The grid columns read are 0 quantity, 1 an extra prefix used when Fis1 is set, 2
        ' description, 3 unit price, 5 tax name, and 12 to 14 for pipe-separated line messages.
        Dim datagriddetalle As DataGridView = Obji
        Dim tot2 As Double
        Dim tot As Double

        Dim status As Boolean = False

        ' BIO_CancelTR runs before any line is sent whenever BIO_GetReadStatus reports True.
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If

        Dim resp3 As Boolean = False

        Dim cadena As String = ""

        Try



            ' Only this header result is checked before the body, so a failure here closes the
            ' port and returns False before anything else is sent; later results are ignored until
            ' the closing command.
            resp3 = SendCmdToLast("80" & ChrW(161) & "COPIA", 50)


            If resp3 = False Then
                BIO_Closeport()
                Return False
            End If


            ' In VB a string compared with Nothing is treated as empty, so both Nothing and ""
            ' skip the line. The name is cut to isizes - 9 characters, leaving room for the
            ' 9-character "CLIENTE: " label.
            If clinti <> Nothing Then
                SendCmdToLast("800" & "CLIENTE: " & Left(clinti, isizes - 9), 50)
            End If

            ' Continues the name from character isizes - 9 + 1, in upper case, for up to isizes
            ' more characters. With isizes 40, a 45-character name prints characters 1 to 31 on
            ' the first line and 32 to 45 on this one.
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then
                SendCmdToLast("800" & Mid(UCase(clinti), isizes - 9 + 1, isizes), 50)
            End If

            If cii <> Nothing Then
                SendCmdToLast("800" & Left(IDpais.ToString & ": " & cii, isizes), 50)
            End If

            If diri <> Nothing Then
                SendCmdToLast("800" & Left(diri, isizes), 50)
            End If


            ' Addresses longer than isizes spill onto one more line starting at character isizes +
            ' 1; anything past twice isizes is dropped.
            If diri <> Nothing AndAlso diri.Length > isizes Then
                SendCmdToLast("800" & Mid(diri, isizes + 1, isizes), 50)
            End If

            If tili <> Nothing Then
                SendCmdToLast("800" & Left("Tlf: " & tili, isizes), 50)
            End If


            Dim rslt As String = ""

            ' Order text and number are cut to 19 characters plus two spaces, so at most 21
            ' characters. The seller text is then cut to isizes - 21, which keeps the line within
            ' isizes. vendedor must not be Nothing here because its Length is read directly.
            rslt = Left(mensajeNuevo & " " & PedNum, 19) & "  "

            If vendedor.Length > 2 Then
                rslt = rslt & Left("Vend: " & vendedor, isizes - 21)
            End If

            SendCmdToLast("800" & rslt, 50)

            If Cond_pago = True Then
                SendCmdToLast("800" & Left("VENTA A CREDITO, Vence: " & FechaVence, isizes), 50)
            Else
                SendCmdToLast("800" & "VENTA DE CONTADO", 50)
            End If

            ' Any itipo other than 0 or 1 is printed as a debit note.
            If itipo = 0 Then 'FACTURA VENTA
                ' The label (9 characters), the padding of isizes - 17 and the 8-digit number add
                ' up to exactly isizes. With isizes 40 and nrft 123 the line is "FACTURA: " + 23
                ' spaces + "00000123". Space throws on a negative count, so isizes must be at
                ' least 17 here and 24 for the notes.
                SendCmdToLast("800" & "FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"), 50)
                SendCmdToLast("800" & "FECHA: " & FechaEmite, 50)
            ElseIf itipo = 1 Then 'NOTA DE CREDITO
                SendCmdToLast("800" & "NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"), 50)
                SendCmdToLast("800" & "FECHA: " & FechaEmite, 50)
                ' Above 77 columns the affected-document data fits on one line; narrower widths
                ' split it over three lines.
                If isizes > 77 Then
                    SendCmdToLast("800" & Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes), 50)
                Else
                    SendCmdToLast("800" & Left("FACTURA AFECTADA: " & nota1, isizes), 50)
                    SendCmdToLast("800" & Left("DE FECHA: " & nota2, isizes), 50)
                    SendCmdToLast("800" & Left("SERIAL IMPRESORA: " & serialprt1, isizes), 50)
                End If
            Else 'NOTA DE DEBITO
                SendCmdToLast("800" & "NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"), 50)
                SendCmdToLast("800" & "FECHA: " & FechaEmite, 50)
                If isizes > 77 Then
                    SendCmdToLast("800" & Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes), 50)
                Else
                    SendCmdToLast("800" & Left("FACTURA AFECTADA: " & nota1, isizes), 50)
                    SendCmdToLast("800" & Left("DE FECHA: " & nota2, isizes), 50)
                    SendCmdToLast("800" & Left("SERIAL IMPRESORA: " & serialprt1, isizes), 50)
                End If
            End If
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            'PROCESO DE PRODUCTOS FACTURADOS
            For w As Integer = 0 To datagriddetalle.Rows.Count - 1
                'CALCULOS DE FACTURAS
                'PREPARACION DE FACTURAS
                Dim tipo1 As String

                'SWITCH DE TASA DE IMPUESTO.
                If datagriddetalle.Item(5, w).Value = DevTaxNameSTR(0) Then
                    tipo1 = "(E)"
                ElseIf datagriddetalle.Item(5, w).Value = DevTaxNameSTR(1) Then
                    tipo1 = Iva1 & "%"
                ElseIf datagriddetalle.Item(5, w).Value = DevTaxNameSTR(2) Then
                    tipo1 = Iva2 & "%"
                ElseIf datagriddetalle.Item(5, w).Value = DevTaxNameSTR(3) Then
                    tipo1 = Iva3 & "%"
                ElseIf datagriddetalle.Item(5, w).Value = DevTaxNameSTR(5) Then
                    tipo1 = "P"
                Else
                    tipo1 = "(E)"
                End If
                'PRECIO
                tot2 = CDbl(datagriddetalle.Item(3, w).Value)
                ' Line total = unit price × quantity; for example quantity 2.5 at 10.00 gives
                ' 25.00.
                tot = CDbl(tot2 * CDbl(datagriddetalle.Item(0, w).Value)) 'CANTIDAD POR PRECIO
                Dim dc As String = datagriddetalle.Item(2, w).Value
                If Fis1 = True Then
                    dc = datagriddetalle.Item(1, w).Value.ToString & "-" & datagriddetalle.Item(2, w).Value
                End If
                'SE PREPARA LA FACTURA
                Dim gRava As String = "(G)"
                ' tipo1 only decides this marker: every non-exempt rate, "P" included, prints as
                ' "(G)".
                If tipo1 = "(E)" Then
                    gRava = "(E)"
                End If
                ' Rows with zero or negative quantity print only their description, as a text line
                ' without amounts.
                If CDbl(datagriddetalle.Item(0, w).Value) <= 0 Then
                    SendCmdToLast("800" & Left(dc, isizes), 50)
                Else
                    'VALIDA QUE SOLO ES UN PRODUCTO SACA PRECIO UNITARIO
                    If isizes > 77 Then
                        ' Wide layout: a 9-character quantity, the description padded or cut to
                        ' isizes - 44, the 3-character marker, then 14-character unit price and
                        ' line total; with the four separating spaces this adds up to exactly
                        ' isizes.
                        SendCmdToLast("800" & Right(Space(9) & My_Formati(CDbl(datagriddetalle.Item(0, w).Value), 3, 0), 9) & " " & Left(dc.ToUpper & Space(isizes - 44), isizes - 44) & " " & gRava & " " & Right(Space(14) & Format(tot2, "#,##0.00"), 14) & " " & Right(Space(14) & Format(tot, "#,##0.00"), 14), 50)
                    Else
                        If CDbl(datagriddetalle.Item(0, w).Value) = 1 Then
                            ' Narrow layout: the description gets isizes - 22 characters; with "
                            ' (G) " and the 17-character amount prefixed with Mone, the line fills
                            ' isizes exactly.
                            SendCmdToLast("800" & Left(dc + Space(isizes), isizes - 22) & " " & gRava & " " & Right(Space(17) & Mone.ToString & Format(tot2, "#,##0.00"), 17), 50)
                        Else
                            ' For quantities other than 1, a "quantity x price" line is printed
                            ' first, and the description line then carries the line total instead
                            ' of the unit price.
                            SendCmdToLast("800" & My_Formati(CDbl(datagriddetalle.Item(0, w).Value), 3, 0) & " x " & Mone.ToString & Format(tot2, "#,##0.00"), 50)
                            SendCmdToLast("800" & Left(dc + Space(isizes), isizes - 22) & " " & gRava & " " & Right(Space(17) & Mone.ToString & Format(tot, "#,##0.00"), 17), 50)
                        End If

                        'VALIDACION DE DESCUENTO
                        If datagriddetalle.Item(12, w).Value <> "" Then
                            ' A "|" is appended so Split always yields an element 1, and only the
                            ' text after the first "|" is printed. For example, "10|DESC 10%"
                            ' becomes "DESC 10%", while "ABC" becomes "ABC|" and prints "*** "
                            ' with nothing after it.
                            Dim ggfr As String = datagriddetalle.Item(12, w).Value & "|"
                            Dim mensaje() As String = Split(ggfr, "|")
                            SendCmdToLast("800" & "*** " & Left(mensaje(1), isizes), 50)
                        End If
                        'VALIDACION DE RECARGO
                        If datagriddetalle.Item(13, w).Value <> "" Then
                            Dim ggfr4ta As String = datagriddetalle.Item(13, w).Value & "|"
                            Dim mensaje3() As String = Split(ggfr4ta, "|")
                            SendCmdToLast("800" & "*** " & Left(mensaje3(1), isizes), 50)
                        End If
                        'VALIDACION DE IMPUESTO ADICIONAL
                        If datagriddetalle.Item(14, w).Value <> "" Then
                            Dim ggfrim As String = datagriddetalle.Item(14, w).Value & "|"
                            Dim mensaje4() As String = Split(ggfrim, "|")
                            SendCmdToLast("800" & "*** " & Left(mensaje4(1), isizes), 50)
                        End If
                    End If
                End If
            Next

            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            ' Summary lines pad the label to isizes - 18 and add a space and a 17-character
            ' right-aligned amount, 36 columns in all. With isizes 40 that is a 22-character label
            ' column.
            SendCmdToLast("800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17), 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            If prdes > 0 Then
                ' The "00.00" format always shows two integer digits, so 5 prints as "05.00".
                Dim prdes2 As String = Format(CDbl(prdes), "00.00")
                SendCmdToLast("800" & Left("DESCUENTO " & prdes2 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17), 50)
            End If

            If prRec > 0 Then
                Dim prRec2 As String = Format(CDbl(prRec), "00.00")
                SendCmdToLast("800" & Left("SERVICIO " & prRec2 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17), 50)
            End If

            ' The extra consumption-tax line appears only when MyCodeCountry is 170 and its amount
            ' is positive.
            If MyCodeCountry = 170 Then
                If Tot_imp4 > 0 Then
                    Dim prTorOtr2 As String = Format(CDbl(TporOtrIva), "00.00")
                    SendCmdToLast("800" & Left(" IM NAC CONS " & prTorOtr2 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17), 50)
                End If
            End If

            If be > 0 Then
                SendCmdToLast("800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17), 50)
            End If

            ' Each rate prints its base and its tax as a pair, and only when the base is positive.
            ' The b1/i1 pair uses Iva1, b2/i2 uses Iva2 and b3/i3 uses Iva3.
            If b1 > 0 Then
                SendCmdToLast("800" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17), 50)
                SendCmdToLast("800" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1, "#,##0.00"), 17), 50)
            End If

            If b2 > 0 Then
                SendCmdToLast("800" & Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17), 50)
                SendCmdToLast("800" & Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i2, "#,##0.00"), 17), 50)
            End If

            If b3 > 0 Then
                SendCmdToLast("800" & Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17), 50)
                SendCmdToLast("800" & Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i3, "#,##0.00"), 17), 50)
            End If
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            ' The "80*" prefix is used only up to 78 columns; wider layouts send the total with
            ' the normal "800" prefix.
            Dim bCB3 As String = "80*"
            If isizes > 78 Then
                bCB3 = "800"
            End If
            'MUESTRA EL TOTAL EN DOBLE ANCHO
            SendCmdToLast(bCB3 & Left("TOTAL " & Space(isizes), isizes - 19) & " " & Right(Space(17) & Mone.ToString & Format(MontoTotalPropio, "#,##0.00"), 17), 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            ' A cash sale prints det_Pago in upper case.
            If Cond_pago = True Then
                SendCmdToLast("800" & "VENTA CREDITO", 50)
            Else 'eso es cuando es tipo CONTADO 
                SendCmdToLast("800" & det_Pago.ToUpper, 50)
            End If

            ' The result of this closing command alone decides the return value.
            resp3 = SendCmdToLast("810   ", 50)

            Dim respuesta As Boolean = False
            If Not resp3 Then
                ' On failure the status is read again, but its result is not used.
                BIO_GetReadStatus()

                'la IMPRESORA DE CAJA DIO ERROR
                respuesta = False
            Else
                respuesta = True
            End If

            BIO_Closeport()
            Return respuesta

        Catch ex As Exception
            ' Non-numeric grid values that fail CDbl also end here, after part of the document may
            ' already have been sent.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False

        End Try

    End Function

    'FUNCION PARA PRELIMINAR DE FACTURA
    Friend Function BIO_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean
        Dim errorfar As Boolean = False
        BIO_Iniciopts()
        Dim datagriddetalle As DataGridView = Obji
        Dim tot2 As Double, tot As Double = 0

        Dim str As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim status As Boolean = False
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If

        Dim resp3 As Boolean = False
        Dim cadena As String = ""

        Try
            If PCS = False Then
                resp3 = SendCmdToLast("80$" & Left("P R E S U P U E S T O", isizes), 50)
            Else
                resp3 = SendCmdToLast("80$" & Left("DETALLE DE CUENTA ", isizes), 50)
            End If

            If resp3 = False Then
                BIO_Closeport()
                Return False
            End If

            SendCmdToLast("800" & Left(MesOx, isizes), 50)

            ' Reads the order number straight from the ventas form's LblPedido label, so that form
            ' must be loaded.
            SendCmdToLast("800" & Left("# ID UNICO " & ventas.LblPedido.Text, isizes), 50)

            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            'PROCESO DE PRODUCTOS CONSUMIDOS
            For w As Integer = 0 To datagriddetalle.Rows.Count - 1
                If CDbl(datagriddetalle.Item(0, w).Value) <= 0 Then
                    SendCmdToLast("800" & Left(CStr(datagriddetalle.Item(2, w).Value), isizes), 50)
                Else
                    If PCS = False Then
                        ' The budget uses the amount in column 4 as given, while the copy computes
                        ' price × quantity from columns 3 and 0. The layout is the same 18-column
                        ' amount split used by the summary lines.
                        SendCmdToLast("800" & Left(datagriddetalle.Item(0, w).Value & " " & datagriddetalle.Item(2, w).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(datagriddetalle.Item(4, w).Value), "#,##0.00"), 17), 50)
                    Else
                        SendCmdToLast("800" & Left(datagriddetalle.Item(0, w).Value & " " & datagriddetalle.Item(2, w).Value, isizes), 50)
                    End If
                End If
            Next

            SendCmdToLast("800" & StrDup(isizes, "-"), 50)

            If PCS = False Then
                SendCmdToLast("800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17), 50)

                If prRec > 0 Then
                    Dim prRec2 As String = Format(CDbl(prRec), "00.00")
                    SendCmdToLast("800" & Left("SERVICIO " & prRec2 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17), 50)
                End If

                If MyCodeCountry = 170 Then
                    If Tot_imp4 > 0 Then
                        Dim prTorOtr2 As String = Format(CDbl(TporOtrIva), "00.00")
                        SendCmdToLast("800" & Left(" IM NAC CONS " & prTorOtr2 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17), 50)
                    End If
                End If


                ' Printed whenever SubTotal is positive, using b1 and i1a at the single rate Iva1.
                If SubTotal > 0 Then
                    SendCmdToLast("800" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17), 50)
                    SendCmdToLast("800" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1a, "#,##0.00"), 17), 50)
                End If

                If SubEx > 0 Then
                    SendCmdToLast("800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubEx, "#,##0.00"), 17), 50)
                End If

                Dim bCB3 As String = "80*"
                If isizes > 78 Then
                    bCB3 = "800"
                End If
                'MUESTRA EL TOTAL EN DOBLE ANCHO
                SendCmdToLast(bCB3 & Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(TTotal, "#,##0.00"), 17), 50)

                SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            End If

            ' Footer lines are printed for both modes.
            SendCmdToLast("800" & " No valido como factura ", 50)
            ' "Cliente " is 8 characters, so isizes - 8 underscores fill the line exactly.
            SendCmdToLast("800" & "Cliente " & StrDup(isizes - 8, "_"), 50)
            ' IDpais, a space and the underscores also add up to isizes.
            SendCmdToLast("800" & IDpais.ToString & " " & StrDup(isizes - (IDpais.Length + 1), "_"), 50)
            SendCmdToLast("800" & "  ", 50)
            ' mensajePre is printed only when it has more than one character.
            If mensajePre.Length > 1 Then
                SendCmdToLast("800" & Left(mensajePre.ToString(), isizes), 50)
            End If
            If PCS = True Then
                Dim T As String = "En cumplimiento Art. 49 de la Providencia SENIAT 0071, publicada en G.O. 39795 de fecha 08/11/2011, está prohibido detallar los montos de consumo de cuenta en cualquier documento distinto a la Factura fiscal."
                ' The notice is wrapped into chunks of isizes characters: the first chunk starts
                ' at 1 and the loop starts each further chunk isizes later. With isizes 40 the
                ' chunks start at 1, 41, 81 and so on, and the last one may be shorter.
                Dim ss As String = Mid(T, 1, isizes)
                SendCmdToLast("800" & ss, 50)
                For a As Int16 = (isizes + 1) To T.Length Step isizes
                    ss = Mid(T, a, isizes)
                    SendCmdToLast("800" & ss, 50)
                Next

            End If


            ' As in BIO_CopiaFull, only this closing result and the header result affect the
            ' return value.
            resp3 = SendCmdToLast("810   ", 50)

            Dim respuesta As Boolean = False
            If Not resp3 Then
                BIO_GetReadStatus()
                'la IMPRESORA DE CAJA DIO ERROR
                respuesta = False
            Else
                respuesta = True
            End If
            BIO_Closeport()
            Return respuesta

        Catch ex As Exception
            ' On any exception the message box is shown, BIO_CancelTR runs, and False is returned.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try
    End Function


End Class
