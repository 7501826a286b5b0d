' Prints or previews a delivery note through System.Drawing.Printing. NTEMake loads the layout
' settings for the chosen model, resets the paging counters, and copies the document data into
' class-level fields. It then picks a PrintPage handler and a tipoTicket value from the model
' name. In print mode it either takes a new number from the 'q' sequence and prints the configured
' extra copies, or reuses the given number for a single copy; if the first copy fails, it calls
' DisminuirNumbers('q'). In preview mode it shows a PrintPreviewDialog and never calls
' AumentarNumbers or DisminuirNumbers.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Facturacion


    ''' <summary>
    ''' Returns True only when every copy reached Print without an exception, and False when
    ''' printing throws. The preview path reaches End Function without a Return, so it also yields
    ''' False, the Boolean default.
    ''' </summary>
    Function NTEMake(nrft As String, ModelodeImpresionDoc As String, ImpresoraAsignada As String, det_Pago As String, Nserie As String,
                Obji As Object, SubTotal As Double, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double,
                Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String,
                vendedor As String, Transporte As String, CajasBul As String, Ndetalles As String, Mipago As Double,
                mensajeNuevo As String, PedNum As Integer, MoneD As String, Lahora As String, MoneTCambio As Double, VeroImprimir As Boolean) As Boolean


        ' The configuration key is "OE" followed by the model name; for example, model "Ticket
        ' Mini" loads "OETicket Mini".
        CargarConfDoc("OE" + ModelodeImpresionDoc)

        ' Val reads only the leading number of the option text, so a blank or non-numeric option
        ' gives 0 and "12 items" gives 12.
        maxItems = Val(Plt_Opciones(20))
        ' These counters are not declared in this method, so they are reset here to keep values
        ' from a previous document from carrying into this one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True

        objtt = Obji
        ' Each StringBuilder is emptied (Length = 0 or Clear) before Append, so it holds only this
        ' call's value instead of adding onto the last document's text.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        clinti1.Length = 0
        Dim ImprimirDemo As String = ""
        ' The DEMO prefix is added unless Ltrue is set or LdemoX equals 2; for example, with Ltrue
        ' False and LdemoX 1, "cliente" becomes "DEMO CLIENTE".
        If Not Ltrue And LdemoX <> 2 Then
            ImprimirDemo = "DEMO "
        End If
        clinti1.Append(ImprimirDemo & clinti.ToUpper)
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
        Lahora1.Append(Lahora)
        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)
        Transportes1.Length = 0
        Transportes1.Append(Transporte)
        cajasbulticos1.Length = 0
        cajasbulticos1.Append(CajasBul)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(Ndetalles)
        NserieLocal.Clear()
        NserieLocal.Append(Nserie)

        LocalVmoneda1 = MoneTCambio

        montoSub = SubTotal
        montoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        Cond_pago1 = Cond_pago
        PedNum1 = PedNum
        ' page1 restarts at 1 for each document, along with the item counters reset above.
        page1 = 1
        ' For example, 5 item rows plus the total row make 6 rows, so maximoTotal is 5; an empty
        ' table gives -1.
        maximoTotal = Val(objtt.Rows.Count) - 1 'resto porque el ultimo rw es la suma

        ' A new PrintDocument per call means the handler added in the chosen case is its only
        ' PrintPage subscriber.
        Dim docPrint As New System.Drawing.Printing.PrintDocument
        ' Counts copies that reached Print; the Catch uses it to decide whether the newly taken
        ' number is handed back.
        Dim CopiasImpresas As Integer = 0
        ' The model name selects both the handler and tipoTicket. "Ticket" and "Ticket SF 40" set
        ' 0, "Ticket Mini" and "Ticket SF 30" set 1, and any other name uses NotadeEntrega_prt1
        ' with tipoTicket left unchanged.
        Select Case ModelodeImpresionDoc

            Case "Ticket"
                tipoTicket = 0

                If VeroImprimir = False Then
                    Try
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_CF
                        ' nrft "0" means a new note: the next number comes from the 'q' sequence
                        ' and Ncopias2 extra copies follow. Any other value reprints that number
                        ' once.
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If

                        ' The loop runs Localcopias + 1 times, so Ncopias2 = 2 prints three copies
                        ' and a reprint prints one.
                        For i = 0 To Localcopias
                            ' The printer name is assigned only when ValPrinter accepts it;
                            ' otherwise the PrintDocument keeps the system default printer.
                            If ValPrinter(ImpresoraAsignada) Then
                                docPrint.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If

                            docPrint.DefaultPageSettings.Landscape = False

                            ' StandardPrintController prints without the progress dialog that
                            ' Windows Forms shows by default.
                            docPrint.PrintController = New System.Drawing.Printing.StandardPrintController()

                            docPrint.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' The number is handed back only if it was newly taken and no copy
                        ' printed. Once one copy is out, the number stays used even though the
                        ' method returns False.
                        If nrft = "0" AndAlso CopiasImpresas = 0 Then
                            DisminuirNumbers("q"c)
                        End If

                        ' ex.ToString shows the full exception, including the stack trace, to the
                        ' user.
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else


                    ' The preview path takes no number, so NNotadeEntrega keeps whatever value it
                    ' already holds.
                    Try
                        Dim pagesetup As New System.Drawing.Printing.PageSettings
                        Dim pView As New PrintPreviewDialog

                        ' A fresh PageSettings replaces the defaults and no printer name is set,
                        ' so the preview lays out against the default printer's page settings.
                        docPrint.DefaultPageSettings = pagesetup
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_CF
                        pView.Document = docPrint

                        pView.Document.DefaultPageSettings.Landscape = False

                        ' ShowDialog blocks until the preview is closed; both objects are disposed
                        ' afterwards.
                        pView.ShowDialog()
                        pView.Dispose()
                        docPrint.Dispose()

                    Catch ex As Exception
                        ' Preview errors show only ex.Message, not the full trace used in print
                        ' mode.
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' Same numbering, copy and rollback flow as "Ticket", but with tipoTicket 1.
            Case "Ticket Mini"
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_CF
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If

                        For i = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                docPrint.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If

                            docPrint.DefaultPageSettings.Landscape = False

                            docPrint.PrintController = New System.Drawing.Printing.StandardPrintController()

                            docPrint.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' The rollback rule matches the "Ticket" case: hand back only a new number
                        ' when nothing printed.
                        If nrft = "0" AndAlso CopiasImpresas = 0 Then
                            DisminuirNumbers("q"c)
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else


                    Try
                        Dim pagesetup As New System.Drawing.Printing.PageSettings
                        Dim pView As New PrintPreviewDialog

                        docPrint.DefaultPageSettings = pagesetup
                        ' This preview attaches the same handler as "Ticket"; only tipoTicket
                        ' differs.
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_CF
                        pView.Document = docPrint

                        pView.Document.DefaultPageSettings.Landscape = False

                        pView.ShowDialog()
                        pView.Dispose()
                        docPrint.Dispose()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' Uses NotadeEntrega_PRT_Ticket_SF with tipoTicket 0; numbering, copies and rollback
            ' follow the "Ticket" case.
            Case "Ticket SF 40"
                tipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_SF
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If

                        For i = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                docPrint.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If

                            docPrint.DefaultPageSettings.Landscape = False

                            docPrint.PrintController = New System.Drawing.Printing.StandardPrintController()

                            docPrint.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso CopiasImpresas = 0 Then
                            DisminuirNumbers("q"c)
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else


                    Try
                        Dim pagesetup As New System.Drawing.Printing.PageSettings
                        Dim pView As New PrintPreviewDialog

                        docPrint.DefaultPageSettings = pagesetup
                        ' The preview uses the SF handler, matching the print path of this case.
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_SF
                        pView.Document = docPrint

                        pView.Document.DefaultPageSettings.Landscape = False

                        pView.ShowDialog()
                        pView.Dispose()
                        docPrint.Dispose()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' Uses the SF handler with tipoTicket 1; otherwise identical to "Ticket SF 40".
            Case "Ticket SF 30"
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_SF
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If

                        For i = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                docPrint.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If

                            docPrint.DefaultPageSettings.Landscape = False

                            docPrint.PrintController = New System.Drawing.Printing.StandardPrintController()

                            docPrint.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' The number taken from 'q' is kept once any copy has printed.
                        If nrft = "0" AndAlso CopiasImpresas = 0 Then
                            DisminuirNumbers("q"c)
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else


                    Try
                        Dim pagesetup As New System.Drawing.Printing.PageSettings
                        Dim pView As New PrintPreviewDialog

                        docPrint.DefaultPageSettings = pagesetup
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_PRT_Ticket_SF
                        pView.Document = docPrint

                        pView.Document.DefaultPageSettings.Landscape = False

                        pView.ShowDialog()
                        pView.Dispose()
                        docPrint.Dispose()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' Any unmatched model name, including an empty one, lands here and leaves tipoTicket
            ' at its value from an earlier call.
            Case Else
                If VeroImprimir = False Then
                    Try
                        ' NotadeEntrega_prt1 renders every model that is not one of the four
                        ' ticket names.
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_prt1
                        If nrft = "0" Then
                            NNotadeEntrega = AumentarNumbers("q"c)
                            Localcopias = Ncopias2
                        Else
                            NNotadeEntrega = nrft
                            Localcopias = 0
                        End If

                        For i = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                docPrint.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If

                            docPrint.DefaultPageSettings.Landscape = False

                            docPrint.PrintController = New System.Drawing.Printing.StandardPrintController()

                            docPrint.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' Same rollback condition as the ticket cases: a new number and zero
                        ' printed copies.
                        If nrft = "0" AndAlso CopiasImpresas = 0 Then
                            DisminuirNumbers("q"c)
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else

                    Try
                        Dim pagesetup As New System.Drawing.Printing.PageSettings
                        Dim pView As New PrintPreviewDialog

                        docPrint.DefaultPageSettings = pagesetup
                        ' This preview uses the same handler as the print path for the default
                        ' layout; like the ticket previews, the method then returns False.
                        AddHandler docPrint.PrintPage, AddressOf NotadeEntrega_prt1
                        pView.Document = docPrint

                        pView.Document.DefaultPageSettings.Landscape = False

                        pView.ShowDialog()
                        pView.Dispose()
                        docPrint.Dispose()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

        End Select

    End Function

End Class
