' Builds and outputs one sales invoice from values passed in by the caller: FCTMake copies
' customer, payment, totals, tax bases and the item grid into fields and shared buffers, picks a
' layout from the model name, and then prints, shows a print preview or writes a PDF. Printing
' goes through a PrintDocument whose PrintPage event is wired to a layout routine. A PrintPage
' handler receives only the sender and PrintPageEventArgs, so every value it needs must be stored
' on the instance before Print is called. A new document number is drawn only when the caller
' passes "0", and it is given back if nothing could be produced.
Imports System.Text
Imports System.Drawing.Printing

Partial Public Class Facturacion

    Dim maxItems As Integer 'cantidad maxima a imprimir
    Dim ItemsImpresos As Integer 'numero de items que ya han salido, tambien sirve para identificar en que numero de linea va
    ''' <summary>
    ''' Reset to 0 at the start of every FCTMake call, together with ItemsImpresos, so a new
    ''' document never resumes the item count of the previous one.
    ''' </summary>
    Dim ItemsActuales As Integer
    Dim maximoTotal As Integer 'total de articulos en la factura
    ''' <summary>
    ''' The item grid for the current document, taken from the Obji argument; maximoTotal is
    ''' computed from its row count.
    ''' </summary>
    Dim objtt As DataGridView

    ''' <summary>
    ''' Totals copied from the FCTMake arguments so they outlive the call and remain readable while
    ''' the PrintPage event runs.
    ''' </summary>
    Dim montoApagar1 As Double
    Dim montoSub As Double
    Dim prdes1 As Double
    Dim Tot_Desc1 As Double
    Dim prRec1 As Double
    Dim Tot_Recargo1 As Double
    Dim Mipago1 As Double

    ''' <summary>
    ''' Taxable bases of the own sale, copied from BasesImpo slots 0 to 4 (be holds slot 4).
    ''' </summary>
    Dim b1 As Double
    Dim b2 As Double
    Dim b3 As Double
    Dim b4 As Double
    Dim be As Double

    ''' <summary>
    ''' Tax amounts from TaxAmount slots 0 to 2, pairing with the first three bases above.
    ''' </summary>
    Dim i1 As Double
    Dim i2 As Double
    Dim i3 As Double
    Dim LocalTaxIGTF As Double
    ''' <summary>
    ''' Third-party total, copied from MontoTotalThirds alongside the own total in montoApagar1.
    ''' </summary>
    Dim MontoApagaraTerceros As Double

    ''' <summary>
    ''' Third-party taxable bases and, below, tax amounts, filled from BasesImpoThrids and
    ''' TaxAmountThirds with the same slot layout as the own-sale arrays.
    ''' </summary>
    Dim B1t As Double
    Dim B2t As Double
    Dim B3t As Double
    Dim B4t As Double
    Dim Bet As Double

    Dim I1t As Double
    Dim I2t As Double
    Dim I3t As Double

    Dim Cond_pago1 As Boolean
    ''' <summary>
    ''' Set to True at the start of every document.
    ''' </summary>
    Dim Encabeza1 As Boolean
    Dim PedNum1 As String
    ''' <summary>
    ''' Always reset to 0 by FCTMake; no other value is assigned in this code.
    ''' </summary>
    Dim eTipoDoc As Short
    ''' <summary>
    ''' 0 for "Forma Libre Ticket" and "Ticket Extendido SF 40 Car", 1 for "Ticket Extendido Mini"
    ''' and "Ticket Extendido SF 30 Car". "Forma Libre Carta" and the PDF model leave it unchanged,
    ''' so it keeps whatever the previous call stored.
    ''' </summary>
    Dim tipoTicket As Integer

    ''' <summary>
    ''' Returns True only after every print copy succeeded or the PDF was written. The preview paths
    ''' never assign the result, so they return the Boolean default False, and so does a model name
    ''' that matches no Case. Array preconditions: MontosPagados and MontosPagadosDet must have at
    ''' least 11 slots, BasesImpo and BasesImpoThrids at least 5, and TaxAmount and TaxAmountThirds
    ''' at least 3, because fixed indices up to those limits are read.
    ''' </summary>
    Public Function FCTMake(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double,
                            ByVal MontoTotalThirds As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                            ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String,
                            ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal HoraEmision As String, ByVal Vendedor As String,
                            ByVal HUespedName As String, ByVal HuespedCi As String,
                            ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double,
                            ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo() As Double, ByVal TaxAmount() As Double,
                            ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal NmontoIGTF As Double,
                            ByVal CUFE As String, ByVal VeroImprimir As Boolean) As Boolean

        eTipoDoc = 0

        ' The layout key is "LE" plus the model name; for example, "Forma Libre Ticket" looks up
        ' "LEForma Libre Ticket". If that cannot be loaded, the generic "LE" layout is used
        ' instead.
        If Not CargarConfDoc("LE" & ModelodeImpresionDoc) Then
            CargarConfDefault("LE")
        End If
        ' Val turns non-numeric text into 0, so an empty or invalid option gives maxItems = 0
        ' rather than an exception.
        maxItems = CInt(Val(Plt_Opciones(20))) 'cantidad maxima a imprimir, emula el numero de filas disponibles, en este nuevo formato todo cabe
        ItemsImpresos = 0 'numero de items que ya han salido, tambien sirve para identificar en que numero de linea va
        ItemsActuales = 0
        CorX = 0
        ' Y starts at 20 rather than 0, giving a fixed top offset for the first printed line.
        Cory = 20 'valor de inicio, corrige los puntos
        Encabeza1 = True

        ' Obji is converted to DataGridView when it is assigned; if the object is not a grid, the
        ' conversion fails at runtime before any printing starts.
        objtt = Obji

        ' Only when MyCodeCountry is 862, every "TOTAL" in the upper-cased name and address
        ' becomes "T*TAL"; for example, "Total Repuestos" prints as "T*TAL REPUESTOS". The address
        ' is upper-cased only in this branch.
        If MyCodeCountry = 862 Then
            clinti = clinti.ToUpper.Replace("TOTAL", "T*TAL")
            diri = diri.ToUpper.Replace("TOTAL", "T*TAL")
        End If

        ' These buffers are reused across calls, so each one is emptied first; without that step,
        ' the text from the previous invoice would be prepended to the new values.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)

        clinti1.Length = 0
        Dim aDemoP As String = ""
        ' The "DEMO " prefix is added when Ltrue is False and LdemoX is not 2; for example, with
        ' LdemoX = 1 a customer "cliente x" prints as "DEMO CLIENTE X". Both operands of And are
        ' always evaluated.
        If Not Ltrue And (Not LdemoX = 2) Then aDemoP = "DEMO "
        clinti1.Append(aDemoP & clinti.ToUpper)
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
        Lahora1.Length = 0
        Lahora1.Append(HoraEmision)
        Vendedor1.Length = 0
        Vendedor1.Append(Vendedor)
        Transportes1.Length = 0
        Transportes1.Append(HUespedName)
        cajasbulticos1.Length = 0
        cajasbulticos1.Append(HuespedCi)
        icorreo1.Length = 0
        icorreo1.Append(icorreo)
        NserieLocal.Clear()
        NserieLocal.Append(Nserie)

        ' The caller's arrays are kept by reference, not copied, so later changes the caller makes
        ' to them are visible through these fields.
        iValorPagoMontos = MontosPagados
        iValorPagoDetalles = MontosPagadosDet

        LocalTaxIGTF = NmontoIGTF
        Cuufe1 = CUFE

        ' Builds one payment line from the non-zero slots in this fixed order. Slot n maps to
        ' DevCategoriaMedioPagoSTR labels 1, 2, 3, 4, 10, 6, 5 and 7 for slots 0 to 7, then label
        ' 4 for slot 9 and label 10 for slot 10. Each part reads "label currency amount/ ". For
        ' example, only slot 1 at 150.5 yields "<label 2> <Mone> 150.5/ ". Zero or negative
        ' amounts are skipped entirely.
        MontosPagos1.Length = 0
        If iValorPagoMontos(0) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(1) & " " & Mone.ToString & " " & iValorPagoMontos(0) & "/ ")
        End If
        ' For slots 1 and up, the matching detail string must not be Nothing whenever the amount
        ' is positive, because its Length is read.
        If iValorPagoMontos(1) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(2) & " " & Mone.ToString & " " & iValorPagoMontos(1) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(1).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(1) & ")"
        End If
        If iValorPagoMontos(2) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(3) & " " & Mone.ToString & " " & iValorPagoMontos(2) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(2).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(2) & ")"
        End If

        If iValorPagoMontos(3) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(3) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(3).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(3) & ")"
        End If

        If iValorPagoMontos(4) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(4) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(4).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(4) & ")"
        End If

        If iValorPagoMontos(5) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(6) & " " & Mone.ToString & " " & iValorPagoMontos(5) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(5).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(5) & ")"
        End If

        If iValorPagoMontos(6) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(5) & " " & Mone.ToString & " " & iValorPagoMontos(6) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(6).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(6) & ")"
        End If

        If iValorPagoMontos(7) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(7) & " " & Mone.ToString & " " & iValorPagoMontos(7) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(7).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(7) & ")"
        End If

        ' Slot 9 shares label 4 with slot 3, so two parts with the same label can appear when both
        ' are paid.
        If iValorPagoMontos(9) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & iValorPagoMontos(9) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(9).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(9) & ")"
        End If

        If iValorPagoMontos(10) > 0 Then
            MontosPagos1.Append(esther.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & iValorPagoMontos(10) & "/ ")
            Dim lentr22 As String = " "
            If iValorPagoDetalles(10).Length > 1 Then lentr22 = " (" & iValorPagoDetalles(10) & ")"
        End If

        ' The exchange rate and currency text are stored here; the PDF path receives MoneTCambio
        ' and MoneD-derived MonedaSe directly as arguments.
        LocalVmoneda1 = MoneTCambio
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)

        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio
        MontoApagaraTerceros = MontoTotalThirds


        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo

        Mipago1 = Mipago

        ' Own-sale bases: slots 0 to 3 go to b1 to b4, and slot 4 goes to be.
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

        ' Third-party figures follow the same slot layout as the own-sale bases and taxes above.
        B1t = BasesImpoThrids(0)
        B2t = BasesImpoThrids(1)
        B3t = BasesImpoThrids(2)
        B4t = BasesImpoThrids(3)
        Bet = BasesImpoThrids(4)

        I1t = TaxAmountThirds(0)
        I2t = TaxAmountThirds(1)
        I3t = TaxAmountThirds(2)

        Cond_pago1 = Cond_pago
        ' PedNum is stored as text here and converted back with CInt when the PDF is written.
        PedNum1 = PedNum

        ' One less than the grid's row count; for example, a grid showing 6 rows gives maximoTotal
        ' = 5.
        maximoTotal = objtt.Rows.Count - 1 'total de articulos a imprimir

        ' One PrintDocument serves all copies in a call; its PrintPage handler is attached once
        ' per branch, before the copy loop.
        Dim pdFactFiscal As New System.Drawing.Printing.PrintDocument
        ' Counts copies that finished Print, so the error handler can tell whether a number was
        ' already consumed on paper.
        Dim copiasImpresas As Integer = 0

        ' The model name must match one of these strings exactly; anything else produces no output
        ' and returns False.
        Select Case ModelodeImpresionDoc
            Case "Forma Libre Carta"
                'Fact Normal, usada para tablet devoluciones etc
                If Not VeroImprimir Then
                    ' Print path: the document number and copy count depend on whether the caller
                    ' asked for a new number.
                    Try
                        AddHandler pdFactFiscal.PrintPage, AddressOf Flegal
                        ' "0" means a new invoice, numbered from the "a" counter and printed
                        ' Ncopias1 extra times; any other value reprints that given number using
                        ' NcopiasRemote.
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a"c)
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        Dim hc As Integer
                        ' The loop runs Localcopias + 1 times because both bounds are inclusive;
                        ' for example, Localcopias = 2 prints three copies.
                        For hc = 0 To Localcopias
                            ' The printer name is changed only when ValPrinter accepts it;
                            ' otherwise the document goes to the printer already set in its page
                            ' settings.
                            If ValPrinter(ImpresoraAsignada) Then pdFactFiscal.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            pdFactFiscal.DefaultPageSettings.Landscape = False
                            ' StandardPrintController sends pages straight to the printer without
                            ' the page-progress dialog shown by the default controller.
                            pdFactFiscal.PrintController = New System.Drawing.Printing.StandardPrintController()
                            pdFactFiscal.Print()
                            copiasImpresas += 1
                        Next
                        FCTMake = True
                    Catch ex As Exception
                        ' The number is handed back only if it was drawn in this call and not a
                        ' single copy printed. Once one copy has come out, the number stays used
                        ' even if a later copy fails.
                        If nrft = "0" AndAlso copiasImpresas = 0 Then DisminuirNumbers("a"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        FCTMake = False
                    End Try
                Else 'graficamente puede ver antes de imprimir en hoja completa
                    ' Preview path: no number is drawn, no copy count is used and no printer is
                    ' chosen; fresh PageSettings replace the document defaults, and nrft is shown
                    ' as the number.
                    Try
                        NFacturaGeneral = nrft
                        Dim pageSetup As New PageSettings()
                        Dim printPreview As New PrintPreviewDialog()
                        pdFactFiscal.DefaultPageSettings = pageSetup
                        AddHandler pdFactFiscal.PrintPage, AddressOf Flegal
                        printPreview.Document = pdFactFiscal
                        printPreview.Document.DefaultPageSettings.Landscape = False
                        printPreview.ShowDialog()
                        printPreview.Dispose()
                        ' Both the dialog and the document are disposed after the preview closes.
                        pdFactFiscal.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Forma Libre Ticket"
                ' Ticket handler choice: country code 170 gets FlegalTicket_CO, while 32, 862 and
                ' every other code get FlegalTicket_VE. The same choice is repeated in the preview
                ' branch.
                tipoTicket = 0
                If Not VeroImprimir Then
                    Try
                        If MyCodeCountry = 32 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE

                        Else
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        End If
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a"c)
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        Dim hc As Integer
                        For hc = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then pdFactFiscal.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            pdFactFiscal.DefaultPageSettings.Landscape = False
                            pdFactFiscal.PrintController = New System.Drawing.Printing.StandardPrintController()
                            pdFactFiscal.Print()
                            copiasImpresas += 1
                        Next
                        FCTMake = True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then DisminuirNumbers("a"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        FCTMake = False
                    End Try
                Else 'graficamente puede ver antes de imprimir en ticket
                    Try
                        NFacturaGeneral = nrft
                        Dim pageSetup As New PageSettings()
                        Dim printPreview As New PrintPreviewDialog()
                        pdFactFiscal.DefaultPageSettings = pageSetup
                        If MyCodeCountry = 32 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE

                        Else
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        End If
                        printPreview.Document = pdFactFiscal
                        printPreview.Document.DefaultPageSettings.Landscape = False
                        printPreview.ShowDialog()
                        printPreview.Dispose()
                        pdFactFiscal.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Ticket Extendido Mini"
                ' Same ticket handlers and numbering as "Forma Libre Ticket"; only tipoTicket
                ' differs (1 here).
                tipoTicket = 1
                If Not VeroImprimir Then
                    Try
                        If MyCodeCountry = 32 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        Else
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        End If
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a"c)
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        Dim hc As Integer
                        For hc = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then pdFactFiscal.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            pdFactFiscal.DefaultPageSettings.Landscape = False
                            pdFactFiscal.PrintController = New System.Drawing.Printing.StandardPrintController()
                            pdFactFiscal.Print()
                            copiasImpresas += 1
                        Next
                        FCTMake = True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then DisminuirNumbers("a"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        FCTMake = False
                    End Try
                Else 'graficamente puede ver antes de imprimir en ticket
                    Try
                        NFacturaGeneral = nrft
                        Dim pageSetup As New PageSettings()
                        Dim printPreview As New PrintPreviewDialog()
                        pdFactFiscal.DefaultPageSettings = pageSetup
                        If MyCodeCountry = 32 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        Else
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_VE
                        End If
                        printPreview.Document = pdFactFiscal
                        printPreview.Document.DefaultPageSettings.Landscape = False
                        printPreview.ShowDialog()
                        printPreview.Dispose()
                        pdFactFiscal.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Ticket Extendido SF 40 Car"
                ' This model and "Ticket Extendido SF 30 Car" use the SF handlers:
                ' FlegalTicket_SF_CO for code 170 and FlegalTicket_SF_VE for all other codes.
                tipoTicket = 0
                If Not VeroImprimir Then
                    Try
                        If MyCodeCountry = 32 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        End If
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a"c)
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        Dim hc As Integer
                        For hc = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then pdFactFiscal.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            pdFactFiscal.DefaultPageSettings.Landscape = False
                            pdFactFiscal.PrintController = New System.Drawing.Printing.StandardPrintController()
                            pdFactFiscal.Print()
                            copiasImpresas += 1
                        Next
                        FCTMake = True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then DisminuirNumbers("a"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        FCTMake = False
                    End Try
                Else 'graficamente puede ver antes de imprimir en ticket
                    Try
                        NFacturaGeneral = nrft
                        Dim pageSetup As New PageSettings()
                        Dim printPreview As New PrintPreviewDialog()
                        pdFactFiscal.DefaultPageSettings = pageSetup
                        If MyCodeCountry = 32 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        End If
                        printPreview.Document = pdFactFiscal
                        printPreview.Document.DefaultPageSettings.Landscape = False
                        printPreview.ShowDialog()
                        printPreview.Dispose()
                        pdFactFiscal.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Ticket Extendido SF 30 Car"
                ' Identical to the SF 40 Car branch except that tipoTicket is 1.
                tipoTicket = 1
                If Not VeroImprimir Then
                    Try
                        If MyCodeCountry = 32 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        End If
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a"c)
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        Dim hc As Integer
                        For hc = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then pdFactFiscal.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            pdFactFiscal.DefaultPageSettings.Landscape = False
                            pdFactFiscal.PrintController = New System.Drawing.Printing.StandardPrintController()
                            pdFactFiscal.Print()
                            copiasImpresas += 1
                        Next
                        FCTMake = True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then DisminuirNumbers("a"c)
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        FCTMake = False
                    End Try
                Else 'graficamente puede ver antes de imprimir en ticket
                    Try
                        NFacturaGeneral = nrft
                        Dim pageSetup As New PageSettings()
                        Dim printPreview As New PrintPreviewDialog()
                        pdFactFiscal.DefaultPageSettings = pageSetup
                        If MyCodeCountry = 32 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else
                            AddHandler pdFactFiscal.PrintPage, AddressOf FlegalTicket_SF_VE
                        End If
                        printPreview.Document = pdFactFiscal
                        printPreview.Document.DefaultPageSettings.Landscape = False
                        printPreview.ShowDialog()
                        printPreview.Dispose()
                        pdFactFiscal.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' The PDF path has no copy loop and no preview; VeroImprimir is ignored here.
            Case "Documento Virtual en PDF"
                ' A new number is drawn only for "0", as in the print paths; Localcopias is not
                ' used here.
                If nrft = "0" Then
                    NFacturaGeneral = AumentarNumbers("a"c)
                Else
                    NFacturaGeneral = nrft
                End If
                Dim cpdf As New dPdf
                ' The file is written as RutaMain + EmpFolder + "Clientes\FCT" + number + ".pdf";
                ' for example, number 1234 gives "...Clientes\FCT1234.pdf". The call passes 0 and
                ' 0, then two empty strings, in its fixed slots.
                If cpdf.PDFDocFiscal(RutaMain.ToString & EmpFolder & "Clientes\FCT" & NFacturaGeneral & ".pdf", NFacturaGeneral, NControlft, 0, Obji,
                                        montoSub, montoApagar1, MontoTotalThirds, prdes1, Tot_Desc, prRec1, Tot_Recargo1, CBool(Cond_pago1.ToString), clinti1.ToString, cii1.ToString,
                                        diri1.ToString, tili1.ToString, FechaEmite1.ToString, FechaVence1.ToString,
                                        Vendedor1.ToString, Transportes1.ToString, cajasbulticos1.ToString, MontosPagados, MontosPagadosDet,
                                        Mipago1, mensajeNuevo1.ToString, CInt(PedNum1), BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, MonedaSe.ToString,
                                        MoneTCambio, 0, 0, "", "", NmontoIGTF) Then
                    ' Success is reported to the user with the output folder, and True is
                    ' returned.
                    MsgBox("Documento PDF Satisfactorio en Ruta (" & RutaMain.ToString & EmpFolder & "Clientes\", MsgBoxStyle.Information, "Documento satisfactorio")
                    FCTMake = True
                Else
                    ' On failure, a number drawn in this call is given back to the "a" counter so
                    ' the next document can reuse it.
                    If nrft = "0" Then DisminuirNumbers("a"c)
                    FCTMake = False
                End If
        End Select
    End Function

End Class
