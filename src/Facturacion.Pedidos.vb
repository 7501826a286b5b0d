' Prints or previews an order document in one of several layouts. PedidosTodos loads the layout
' configuration and copies every value the printed order needs into class-level fields and
' StringBuilders. It then builds a PrintDocument and attaches the page handler that matches the
' chosen model. The PrintPage handler receives only the sender and the event arguments, so it can
' only reach this data through those shared fields. The fields must therefore be filled before the
' document is printed or previewed. Counters and the page number are reset on each call so that a
' new job starts from its first page.
Imports System.Data.SqlClient
Imports ZXing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Drawing.Text
Imports System.Text
Imports System.Net.Mail
Imports System.Math
Imports System.Web

Partial Public Class Facturacion
    ''' <summary>
    ''' Returns True only when a direct print finishes without an exception. A failed print, any
    ''' preview, or a model name outside the five cases leaves the result at its Boolean default of
    ''' False. Obji is late-bound and must expose a Rows collection with a Count.
    ''' </summary>
    Public Function PedidosTodos(ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal NombreConcepto As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal Mipago As Double, ByVal mensajeNuevo As String,
                                   ByVal PedNum As Integer,
                                   ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal Monedal As Short, ByVal VeroImprimir As Boolean) As Boolean
        ' Looks up the layout for the model prefixed with PE, for example "PETicket". When that
        ' lookup reports False, the generic PE layout is loaded instead so that printing can still
        ' go ahead.
        If CargarConfDoc("PE" & ModelodeImpresionDoc) = False Then
            CargarConfDefault("PE")
        End If

        ' The maximum number of items comes from option 20. Val reads the leading number and CInt
        ' rounds it, so "15" gives 15, "12.6 items" gives 13 and non-numeric text gives 0.
        maxItems = CInt(Val(Plt_Opciones(20)))
        ' These counters are fields shared with the page handler and would otherwise carry over
        ' from the previous job. CorX and Cory restart at 0 and 20.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        objtt = Obji

        ' Each StringBuilder is cleared by setting Length to 0 and then refilled. The same
        ' instances are reused across calls instead of accumulating text.
        det_pago1.Length = 0
        det_pago1.Append(NombreConcepto)

        clinti1.Length = 0
        Dim cosadedemo As String = ""
        ' The client name gets a DEMO prefix unless Ltrue is True or LdemoX equals 2, and it is
        ' upper-cased in every case: "cliente" becomes "DEMO CLIENTE".
        If Ltrue = False And LdemoX <> 2 Then
            cosadedemo = "DEMO "
        End If
        clinti1.Append(cosadedemo & clinti.ToUpper)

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

        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)


        Transportes1.Length = 0
        Transportes1.Append(Transporte)

        cajasbulticos1.Length = 0
        cajasbulticos1.Append(CajasBul)

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)

        ' The amounts, discount and surcharge values and the payment are stored exactly as given.
        ' No arithmetic is done on them here.
        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio

        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo

        Mipago1 = Mipago

        MonedaSe.Length = 0
        ' The Short currency code is turned into its text form first, and that text is then used
        ' to look up the exchange rate. Both the currency label and LocalVmoneda1 therefore come
        ' from the same currency.
        MonedaSe.Append(DevMonedaSTR(Monedal))
        LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString)

        ' These values are copied unchanged into fields of the same short names so that the page
        ' handler can reach them.
        b1 = b1a
        b2 = b2a
        b3 = b3a
        b4 = b4a
        be = bea

        i1 = i1a
        i2 = i2a
        i3 = i3a

        Cond_pago1 = Cond_pago

        PedNum1 = PedNum

        ' Page numbering restarts at 1. maximoTotal is the last row index, so 5 rows give 4 and an
        ' empty table gives -1.
        page1 = 1
        maximoTotal = objtt.Rows.Count - 1

        ' A new PrintDocument is created on each call, so the handlers added below are never
        ' stacked on a document from an earlier call.
        Dim Doc As New System.Drawing.Printing.PrintDocument
        Select Case ModelodeImpresionDoc
            Case "Ticket"
                ' tipoTicket tells the shared handler which variant to draw. It is 0 here and in
                ' Ticket SF 40, and 1 in Ticket Mini and Ticket SF 30.
                tipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        AddHandler Doc.PrintPage, AddressOf PedidoTicket
                        ' If ValPrinter rejects the assigned printer name, the document keeps the
                        ' system default printer.
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Doc.DefaultPageSettings.Landscape = False
                        ' StandardPrintController sends the job without the printing status dialog
                        ' that PrintDocument shows by default.
                        Doc.PrintController = New System.Drawing.Printing.StandardPrintController()
                        Doc.Print()
                        PedidosTodos = True
                    Catch i1 As Exception
                        ' A direct-print failure shows the full exception text, including its
                        ' stack trace, and reports False to the caller.
                        MsgBox("No se puede imprimir " & i1.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        PedidosTodos = False
                    End Try
                Else
                    Try
                        ' The preview replaces the page settings with fresh defaults, so the
                        ' assigned printer name is not applied on this path. Errors here show only
                        ' the exception message, and the function result stays False.
                        Dim pageSetup As New System.Drawing.Printing.PageSettings
                        Using printPreviewDlg As New System.Windows.Forms.PrintPreviewDialog
                            Doc.DefaultPageSettings = pageSetup
                            ' The handler must be attached before ShowDialog, because the preview
                            ' dialog renders the pages while it opens.
                            AddHandler Doc.PrintPage, AddressOf PedidoTicket
                            printPreviewDlg.Document = Doc
                            printPreviewDlg.Document.DefaultPageSettings.Landscape = False
                            printPreviewDlg.ShowDialog()
                        End Using
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                End If


            Case "Ticket Mini"
                ' This case follows the same flow as Ticket, but the handler is told to draw
                ' variant 1.
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler Doc.PrintPage, AddressOf PedidoTicket
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Doc.DefaultPageSettings.Landscape = False
                        Doc.PrintController = New System.Drawing.Printing.StandardPrintController()
                        Doc.Print()
                        PedidosTodos = True
                    Catch i1 As Exception
                        MsgBox("No se puede imprimir " & i1.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        PedidosTodos = False
                    End Try
                Else
                    Try
                        Dim pageSetup As New System.Drawing.Printing.PageSettings
                        Using printPreviewDlg As New System.Windows.Forms.PrintPreviewDialog
                            Doc.DefaultPageSettings = pageSetup
                            AddHandler Doc.PrintPage, AddressOf PedidoTicket
                            printPreviewDlg.Document = Doc

                            printPreviewDlg.Document.DefaultPageSettings.Landscape = False
                            printPreviewDlg.ShowDialog()
                        End Using
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                End If

            Case "Ticket SF 40"
                tipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        ' The SF models use their own handler, PedidoTicketSF, with the same 0 and
                        ' 1 split as the plain tickets.
                        AddHandler Doc.PrintPage, AddressOf PedidoTicketSF
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Doc.DefaultPageSettings.Landscape = False
                        Doc.PrintController = New System.Drawing.Printing.StandardPrintController()
                        Doc.Print()
                        PedidosTodos = True
                    Catch i1 As Exception
                        MsgBox("No se puede imprimir " & i1.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        PedidosTodos = False
                    End Try
                Else
                    Try
                        Dim pageSetup As New System.Drawing.Printing.PageSettings
                        Using printPreviewDlg As New System.Windows.Forms.PrintPreviewDialog
                            Doc.DefaultPageSettings = pageSetup
                            AddHandler Doc.PrintPage, AddressOf PedidoTicketSF
                            printPreviewDlg.Document = Doc
                            printPreviewDlg.Document.DefaultPageSettings.Landscape = False
                            printPreviewDlg.ShowDialog()
                        End Using
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                End If


            Case "Ticket SF 30"
                ' Variant 1 of the SF handler is used here, matching the way Ticket Mini uses the
                ' plain ticket handler.
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler Doc.PrintPage, AddressOf PedidoTicketSF
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Doc.DefaultPageSettings.Landscape = False
                        Doc.PrintController = New System.Drawing.Printing.StandardPrintController()
                        Doc.Print()
                        PedidosTodos = True
                    Catch i1 As Exception
                        MsgBox("No se puede imprimir " & i1.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        PedidosTodos = False
                    End Try
                Else
                    Try
                        Dim pageSetup As New System.Drawing.Printing.PageSettings
                        Using printPreviewDlg As New System.Windows.Forms.PrintPreviewDialog
                            Doc.DefaultPageSettings = pageSetup
                            AddHandler Doc.PrintPage, AddressOf PedidoTicketSF
                            printPreviewDlg.Document = Doc

                            printPreviewDlg.Document.DefaultPageSettings.Landscape = False
                            printPreviewDlg.ShowDialog()
                        End Using
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Carta I"
                If VeroImprimir = False Then
                    Try
                        AddHandler Doc.PrintPage, AddressOf PedidoCarta
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Doc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Doc.DefaultPageSettings.Landscape = False
                        Doc.PrintController = New System.Drawing.Printing.StandardPrintController()
                        Doc.Print()
                        PedidosTodos = True
                    Catch i1 As Exception
                        MsgBox("No se puede imprimir " & i1.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        PedidosTodos = False
                    End Try
                Else
                    Try
                        Dim pageSetup As New System.Drawing.Printing.PageSettings
                        Using printPreviewDlg As New System.Windows.Forms.PrintPreviewDialog
                            Doc.DefaultPageSettings = pageSetup
                            ' The letter layout goes through PedidoCarta in both the direct-print
                            ' and the preview branches, and the page is kept in portrait
                            ' orientation.
                            AddHandler Doc.PrintPage, AddressOf PedidoCarta
                            printPreviewDlg.Document = Doc
                            printPreviewDlg.Document.DefaultPageSettings.Landscape = False
                            printPreviewDlg.ShowDialog()
                        End Using
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                End If


        End Select
    End Function


End Class
