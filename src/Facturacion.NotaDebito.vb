' Issues a document of type 2 (eTipoDoc), either as printed copies in one of five layouts or as a
' PDF file. NDBMake loads the layout configuration, copies every argument into class-level fields
' and builds a payment summary. It then picks a PrintPage handler by layout name and country code
' and prints, or passes the values to dPdf. When nrft is "0" the document number comes from the
' "c" counter and is given back on failure; otherwise nrft is reused as the number. ValPrinter
' decides whether the requested printer name may be set on the PrintDocument.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Facturacion
    ''' <summary>
    ''' Returns True only when every copy printed, or the PDF was written; an unrecognised
    ''' ModelodeImpresionDoc returns False without taking a number. Preconditions: MontosPagados
    ''' needs at least 11 elements, BasesImpo and BasesImpoThrids at least 5, and TaxAmount and
    ''' TaxAmountThirds at least 3, otherwise an IndexOutOfRangeException is thrown before any
    ''' printing starts. The class-level fields set here stay set after the call returns.
    ''' </summary>
    Public Function NDBMake(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal HoraEmision As String, ByVal vendedor As String, ByVal HUespedName As String, ByVal HuespedCi As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal NdocAfectado As String, ByVal fechafect As String, ByVal MoneD As String, ByVal MoneTCambio As Double, NmontoIGTF As Double, ByVal CUFE As String, ByVal VeroImprimir As Boolean) As Boolean
        ' Stays False unless a branch below sets it, which is what the empty Case Else relies on.
        Dim exito As Boolean
        eTipoDoc = 2


        ' Looks for a layout named "LE" plus the model name, and falls back to the default "LE"
        ' layout when that one can't be loaded.
        If CargarConfDoc("LE" & ModelodeImpresionDoc) = False Then
            CargarConfDefault("LE")
        End If

        ' Val reads only the leading number of the option text, so "25 items" gives 25 and text
        ' with no leading digits gives 0.
        maxItems = CInt(Val(Plt_Opciones(20)))
        ' Page position and item counters start over here, so nothing left from an earlier
        ' document carries into this one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        ' Obji is typed Object, so its Rows member is resolved at run time; anything without Rows
        ' fails when maximoTotal is computed.
        objtt = Obji
        ' The StringBuilder fields are reused from call to call, so each one is emptied (Length =
        ' 0 or Clear) before the new value is appended.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        clinti1.Length = 0
        Dim prefijoDemo As String = ""
        ' Outside full mode (Ltrue False) the client name is marked unless LdemoX is 2, so
        ' "cliente" becomes "DEMO CLIENTE"; in every case the name is upper-cased.
        If Ltrue = False And LdemoX <> 2 Then
            prefijoDemo = "DEMO "
        End If

        clinti1.Append(prefijoDemo & clinti.ToUpper)
        cii1.Length = 0
        cii1.Append(cii)
        diri1.Length = 0
        diri1.Append(diri)
        tili1.Length = 0
        tili1.Append(tili)
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)
        FechaAfecta1.Length = 0
        FechaAfecta1.Append(fechafect)
        Lahora1.Length = 0
        Lahora1.Append(HoraEmision)
        NdocAfectado1.Length = 0
        NdocAfectado1.Append(NdocAfectado)
        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)
        Transportes1.Length = 0
        Transportes1.Append(HUespedName)
        cajasbulticos1.Length = 0
        cajasbulticos1.Append(HuespedCi)
        NserieLocal.Clear()
        NserieLocal.Append(Nserie)

        ' Arrays are reference types, so these fields share the caller's arrays rather than
        ' holding copies.
        iValorPagoMontos = MontosPagados
        iValorPagoDetalles = MontosPagadosDet
        ' Set before printing, so the IGTF amount is already in place for whatever reads it later.
        Me.LocalTaxIGTF = NmontoIGTF


        ' Builds the payment summary from the amount slots, one "label currency amount/ " entry
        ' for each slot above zero. With 50 in slot 0 and 20 in slot 1, both labels are appended
        ' in slot order. A detail string is read only when its slot's amount is positive, so a
        ' Nothing detail beside a zero amount is never touched.
        MontosPagos1.Length = 0
        If iValorPagoMontos(0) > 0 Then

            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(1) & " " & Mone.ToString & " " & iValorPagoMontos(0) & "/ ")

        End If

        If iValorPagoMontos(1) > 0 Then

            Dim detalle1 As String = esther.DevCategoriaMedioPagoSTR(2) & " " & Mone.ToString & " " & iValorPagoMontos(1) & "/ "
            MontosPagos1.Append(detalle1)
            Dim indicador As String = " "
            If iValorPagoDetalles(1).Length > 1 Then indicador = " (" & iValorPagoDetalles(1) & ")"

        End If
        If iValorPagoMontos(2) > 0 Then

            Dim detalle1 As String = esther.DevCategoriaMedioPagoSTR(3) & " " & Mone.ToString & " " & iValorPagoMontos(2) & "/ "
            MontosPagos1.Append(detalle1)
            Dim indicador As String = " "
            If iValorPagoDetalles(2).Length > 1 Then
                indicador = " (" & iValorPagoDetalles(2) & ")"
            End If

        End If
        If iValorPagoMontos(3) > 0 Then

            Dim detalle1 As String = esther.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(3) & "/ "
            MontosPagos1.Append(detalle1)
            Dim indicador As String = " "
            If iValorPagoDetalles(3).Length > 1 Then
                indicador = " (" & iValorPagoDetalles(3) & ")"
            End If

        End If
        If iValorPagoMontos(4) > 0 Then

            ' Slot 4 takes its label from category 10, not 5; slot 10 below uses category 10 as
            ' well.
            Dim detalle1 As String = esther.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(4) & "/ "
            MontosPagos1.Append(detalle1)
            Dim indicador As String = " "
            If iValorPagoDetalles(4).Length > 1 Then
                indicador = " (" & iValorPagoDetalles(4) & ")"
            End If

        End If
        If iValorPagoMontos(5) > 0 Then

            ' Slots 5 and 6 are labelled with categories 6 and 5, in that order.
            Dim detalle1 As String = esther.DevCategoriaMedioPagoSTR(6) & " " & Mone.ToString & " " & iValorPagoMontos(5) & "/ "
            MontosPagos1.Append(detalle1)
            Dim indicador As String = " "
            If iValorPagoDetalles(5).Length > 1 Then
                indicador = " (" & iValorPagoDetalles(5) & ")"
            End If

        End If
        If iValorPagoMontos(6) > 0 Then

            Dim detalle1 As String = esther.DevCategoriaMedioPagoSTR(5) & " " & Mone.ToString & " " & iValorPagoMontos(6) & "/ "
            MontosPagos1.Append(detalle1)
            Dim indicador As String = " "
            If iValorPagoDetalles(6).Length > 1 Then
                indicador = " (" & iValorPagoDetalles(6) & ")"
            End If

        End If
        If iValorPagoMontos(7) > 0 Then

            Dim detalle1 As String = esther.DevCategoriaMedioPagoSTR(7) & " " & Mone.ToString & " " & iValorPagoMontos(7) & "/ "
            MontosPagos1.Append(detalle1)
            Dim indicador As String = " "
            If iValorPagoDetalles(7).Length > 1 Then
                indicador = " (" & iValorPagoDetalles(7) & ")"
            End If

        End If


        ' Slot 8 is never read. Slot 9 uses category 4, the same label as slot 3.
        If iValorPagoMontos(9) > 0 Then

            Dim detalle1 As String = esther.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(9) & "/ "
            MontosPagos1.Append(detalle1)
            Dim indicador As String = " "
            If iValorPagoDetalles(9).Length > 1 Then
                indicador = " (" & iValorPagoDetalles(9) & ")"
            End If

        End If


        If iValorPagoMontos(10) > 0 Then

            Dim detalle2 As String = esther.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(10) & "/ "
            MontosPagos1.Append(detalle2)
            Dim indicador As String = " "
            If iValorPagoDetalles(10).Length > 1 Then
                indicador = " (" & iValorPagoDetalles(10) & ")"
            End If
        End If

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)

        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        icorreo1.Length = 0
        icorreo1.Append(icorreo)
        ' Own totals and third-party totals are kept in separate fields, just as the per-rate
        ' bases and taxes are below.
        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio
        MontoApagaraTerceros = MontoTotalThirds

        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago

        ' Five bases are copied but only three tax amounts, so the base in index 4 has no matching
        ' tax value.
        b1 = BasesImpo(0)
        b2 = BasesImpo(1)
        b3 = BasesImpo(2)
        b4 = BasesImpo(3)
        be = BasesImpo(4)
        i1 = TaxAmount(0)
        i2 = TaxAmount(1)
        i3 = TaxAmount(2)


        clintiTercerosSTR.Clear()
        clintiTercerosSTR.Append(clintiTerceros)
        ciiTercerosStr.Clear()
        ciiTercerosStr.Append(ciiTerceros)

        B1t = BasesImpoThrids(0)
        B2t = BasesImpoThrids(1)
        B3t = BasesImpoThrids(2)
        B4t = BasesImpoThrids(3)
        Bet = BasesImpoThrids(4)
        I1t = TaxAmountThirds(0)
        I2t = TaxAmountThirds(1)
        I3t = TaxAmountThirds(2)

        LocalVmoneda1 = MoneTCambio
        Cond_pago1 = Cond_pago
        PedNum1 = (PedNum)

        ' Index of the last row, so an empty table gives -1.
        maximoTotal = (objtt.Rows.Count) - 1


        ' A new PrintDocument on each call means each AddHandler below attaches a single handler
        ' to a fresh document, so no handler is left over from an earlier call.
        Dim pd1 As New System.Drawing.Printing.PrintDocument
        Dim copiasHechas As Integer = 0

        ' Matching is exact and case-sensitive; any other text falls through to Case Else.
        Select Case ModelodeImpresionDoc

            Case "Forma Libre Carta"
                Try
                    ' All four country branches attach the same handler for this layout.
                    If MyCodeCountry = 32 Then
                        AddHandler pd1.PrintPage, AddressOf Flegal
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd1.PrintPage, AddressOf Flegal
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd1.PrintPage, AddressOf Flegal
                    Else
                        AddHandler pd1.PrintPage, AddressOf Flegal
                    End If


                    ' "0" means a new document: the next number is taken from the "c" counter and
                    ' the local copy count is used. Any other value is reused as the number, with
                    ' the remote copy count.
                    If nrft = "0" Then

                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    ' The loop runs Localcopias + 1 times, so a copy count of 1 prints two pages
                    ' sets; a negative count prints nothing yet still reports success.
                    For i As Integer = 0 To Localcopias
                        ' When the name is not installed, the printer name is left as it was, so
                        ' the document goes to whatever printer is already selected.
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        ' StandardPrintController prints without the progress dialog that Windows
                        ' Forms shows by default.
                        pd1.PrintController = New System.Drawing.Printing.StandardPrintController
                        pd1.Print()
                        ' Counted only after Print returns, so the Catch can tell whether any copy
                        ' went out before the failure.
                        copiasHechas += 1

                    Next
                    exito = True
                Catch ex As Exception
                    ' The number is given back only when no copy had printed before the
                    ' exception.
                    If nrft = "0" AndAlso copiasHechas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    ' ex.ToString includes the stack trace as well as the message.
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    exito = False
                End Try

            Case "Forma Libre Ticket"
                ' Layout width code for the handler: the generic ticket and the SF 40 layout use
                ' 4, the Mini and SF 30 layouts use 5.
                tipoTicket = 4
                Try
                    ' Only country code 170 gets the _CO handler; 32, 862 and any other code get
                    ' _VE.
                    If MyCodeCountry = 32 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_VE
                    Else
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_VE
                    End If


                    If nrft = "0" Then

                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd1.PrintController = New System.Drawing.Printing.StandardPrintController
                        pd1.Print()
                        copiasHechas += 1

                    Next
                    exito = True
                Catch ex As Exception
                    ' Same rollback rule as the letter layout: a newly taken number is returned
                    ' only when no copy was printed.
                    If nrft = "0" AndAlso copiasHechas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    exito = False
                End Try

            Case "Ticket Extendido Mini"
                tipoTicket = 5
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_VE
                    Else
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_VE
                    End If


                    If nrft = "0" Then

                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd1.PrintController = New System.Drawing.Printing.StandardPrintController
                        pd1.Print()
                        copiasHechas += 1

                    Next
                    exito = True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasHechas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    exito = False
                End Try

            Case "Ticket Extendido SF 40 Car"
                ' Shares tipoTicket 4 with the generic ticket but uses the SF handlers, again with
                ' _CO only for code 170.
                tipoTicket = 4
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If


                    If nrft = "0" Then

                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd1.PrintController = New System.Drawing.Printing.StandardPrintController
                        pd1.Print()
                        copiasHechas += 1

                    Next
                    exito = True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasHechas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    exito = False
                End Try
            Case "Ticket Extendido SF 30 Car"
                ' Same handler choice as the SF 40 layout, with the narrower tipoTicket 5.
                tipoTicket = 5
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else
                        AddHandler pd1.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If


                    If nrft = "0" Then

                        NDebitogeneral = AumentarNumbers("c"c)
                        Localcopias = Ncopias1
                    Else
                        NDebitogeneral = nrft
                        Localcopias = NcopiasRemote
                    End If

                    For i As Integer = 0 To Localcopias
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pd1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        pd1.PrintController = New System.Drawing.Printing.StandardPrintController
                        pd1.Print()
                        copiasHechas += 1

                    Next
                    exito = True
                Catch ex As Exception
                    If nrft = "0" AndAlso copiasHechas = 0 Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    exito = False
                End Try

            ' No copy loop and no printer selection here: one file is written, and the copy counts
            ' are not used.
            Case "Documento Virtual en PDF"
                Try
                    If nrft = "0" Then
                        NDebitogeneral = AumentarNumbers("c"c)
                    Else
                        NDebitogeneral = nrft
                    End If

                    ' The file lands in the company's Clientes folder with an NDB prefix, so
                    ' number 125 gives ...Clientes\NDB125.pdf. Totals are passed partly from the
                    ' fields just set and partly straight from the arguments, with 2 as the
                    ' document type.
                    Dim pdfDoc As New dPdf
                    Dim exito_ven_pdf As Boolean = pdfDoc.PDFDocFiscal(RutaMain.ToString & EmpFolder & "Clientes\NDB" & NDebitogeneral & ".pdf", NDebitogeneral, NControlft, 2, Obji, montoSub, montoApagar1, MontoTotalThirds, prdes1, Tot_Desc, prRec1, Tot_Recargo1, Cond_pago1.ToString, clinti1.ToString, cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString, FechaVence1.ToString, Vendedor1.ToString, Transportes1.ToString, cajasbulticos1.ToString,
                                                            MontosPagados, MontosPagadosDet, Mipago1, mensajeNuevo1.ToString, PedNum1, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds,
                                                            MonedaSe.ToString, MoneTCambio, 0, 0, NdocAfectado1.ToString, FechaAfecta1.ToString, NmontoIGTF)



                    ' A False result gives back a newly taken number, as the Catch does.
                    If exito_ven_pdf Then

                        ' Exit Select skips the rest of this Case; exito has already been set to
                        ' True.
                        MsgBox("Documento PDF Satisfactorio en Ruta (" & RutaMain.ToString & EmpFolder & "Clientes\", MsgBoxStyle.Information, "Documento satisfactorio")
                        exito = True
                        Exit Select

                    Else
                        ' A False result from dPdf counts as a failure, so a newly taken number is
                        ' returned, but no message is shown on this path.
                        If nrft = "0" Then
                            DisminuirNumbers("c"c)
                        End If
                        exito = False
                    End If


                Catch ex As Exception
                    ' Unlike the print layouts, there is no copy count to check here, so any
                    ' exception returns a newly taken number.
                    If nrft = "0" Then
                        DisminuirNumbers("c"c)
                    End If
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    exito = False
                End Try
            ' An unknown layout takes no number and prints nothing; the fields set above still
            ' hold this call's values.
            Case Else

        End Select

        ' The number used stays in NDebitogeneral after the call, whether it was new or reused.
        Return exito
    End Function

    ''' <summary>
    ''' Returns True as soon as the name matches an installed printer, ignoring case, so "hp laser"
    ''' matches "HP LASER". It returns False when nothing matches or no printers are installed.
    ''' </summary>
    Friend Function ValPrinter(ByVal Prntname As String) As Boolean
        Dim impresoraPredeterminada = False
        For Each fPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If Prntname.ToUpper.Equals(fPrinter.ToUpper) Then
                ' La impresora esta en la lista de instaladas
                impresoraPredeterminada = True
                ' The first match is enough; the remaining printers are not compared.
                Exit For
            End If
        Next

        Return impresoraPredeterminada
    End Function
End Class
