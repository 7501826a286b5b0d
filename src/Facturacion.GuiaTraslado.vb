' Prints or previews a transfer guide for a table of item rows. The function loads a layout
' configuration, copies the caller's header values into shared StringBuilder fields, and resets
' the paging counters. It then picks a PrintPage handler from the model name and either sends
' copies to a printer or opens a preview dialog. The handlers receive only the event arguments, so
' they reach this data through those shared fields. When a new guide number is taken and printing
' fails before any copy goes out, the number is returned with DisminuirNumbers.
Imports System.Drawing.Printing
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Web.Script.Serialization
Imports System.Windows.Forms
Partial Public Class Facturacion

    ''' <summary>
    ''' The result is True only after the whole print loop finishes. A print failure returns False.
    ''' The preview path never assigns the result, so it returns the Boolean default, False.
    ''' </summary>
    Function GuiaTraslados(nrft As String, ModelodeImpresionDoc As String, ImpresoraAsignada As String,
                         Obji As Object, clinti As String, cii As String, diri As String, Diridesp As String, tili As String, ndocvincula As String,
                         FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String,
                         CajasBul As String, Ndetalles As String, mensajeNuevo As String, PedNum As Integer, VeroImprimir As Boolean) As Boolean

        ' The configuration key is "GT" followed by the model name. For example, "Ticket Mini"
        ' loads "GTTicket Mini".
        CargarConfDoc("GT" + ModelodeImpresionDoc)

        ' Val gives 0 for text that is not numeric, so an empty option leaves maxItems at 0.
        maxItems = Val(Plt_Opciones(20)) 'Max items por ticket
        ' These counters and the coordinates are fields shared with the page handlers. They are
        ' reset here so that state left by the previous guide does not carry into this one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True

        ' objtt is late bound; it only needs a Rows collection with Count, used below.
        objtt = Obji

        ' Setting Length to 0 empties the shared builder in place, so the new value replaces the
        ' previous guide's text instead of being appended to it. Every builder below is cleared
        ' and filled the same way.
        clinti1.Length = 0
        Dim Demo1 As String = ""
        ' The prefix is added only when Ltrue is False and LdemoX is not 2. A client "cliente"
        ' then prints as "DEMO CLIENTE". Otherwise the name is only upper-cased.
        If Ltrue = False And LdemoX <> 2 Then
            Demo1 = "DEMO "
        End If
        clinti1.Append(Demo1 & clinti.ToUpper)
        cii1.Length = 0
        cii1.Append(cii)
        diri1.Length = 0
        diri1.Append(diri)
        diri2.Length = 0
        diri2.Append(Diridesp)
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
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(Ndetalles)
        itipocon1.Length = 0
        itipocon1.Append(ndocvincula)
        PedNum1 = PedNum
        ' Page numbering restarts at 1 for each guide.
        page1 = 1
        ' maximoTotal is the index of the last row: 5 rows give 4, and an empty table gives -1.
        maximoTotal = Val(objtt.Rows.Count) - 1
        ' A new document is created on each call, so the handler added below fires only for this
        ' guide's Print or preview.
        Dim TicketGuia As New PrintDocument
        Dim CopiasImpresas As Integer = 0
        ' "Ticket" and "Ticket SF 40" set tipoTicket to 0, while "Ticket Mini" and "Ticket SF 30"
        ' set it to 1. The first pair uses GuiatrasladoTicket_CF and the second pair uses
        ' GuiatrasladoTicket_SF. Any other name uses Guiatraslado1 and leaves tipoTicket as an
        ' earlier call left it. All five branches share the same print and preview steps.
        Select Case ModelodeImpresionDoc
            Case "Ticket"
                tipoTicket = 0
                ' VeroImprimir False prints to a printer; True only opens a preview.
                If VeroImprimir = False Then
                    Try
                        AddHandler TicketGuia.PrintPage, AddressOf GuiatrasladoTicket_CF
                        ' nrft "0" means take a new number and print the configured copies. Any
                        ' other value reprints that number exactly once.
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        ' The loop runs Localcopias + 1 times. With NroCopiasTraslado at 2 it
                        ' prints three times, and a reprint prints once.
                        For t = 0 To Localcopias
                            ' The printer name is set only when ValPrinter accepts it; otherwise
                            ' the document keeps the system default printer.
                            If ValPrinter(ImpresoraAsignada) Then
                                TicketGuia.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            TicketGuia.DefaultPageSettings.Landscape = False
                            ' StandardPrintController sends pages without the progress window that
                            ' PrintDocument shows by default.
                            TicketGuia.PrintController = New StandardPrintController
                            TicketGuia.Print()
                            ' The count of finished Print calls decides in the handler below
                            ' whether the new number is returned.
                            CopiasImpresas += 1
                        Next
                        GuiaTraslados = True

                    Catch ex As Exception
                        ' Only a number taken in this call is given back. The rollback happens
                        ' only if a Print in the loop throws before any copy went out.
                        If nrft = "0" And CopiasImpresas = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        ' ex.ToString shows the full exception text, stack trace included.
                        ' NGuiaDespacho still holds the number assigned above.
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        GuiaTraslados = False
                    End Try
                Else
                    Try
                        ' A new PageSettings replaces the document defaults, so ImpresoraAsignada
                        ' is not applied in preview. No number is taken, so NGuiaDespacho keeps
                        ' whatever an earlier call left.
                        Dim objps As New PageSettings
                        Dim VistaPrevia As New PrintPreviewDialog
                        TicketGuia.DefaultPageSettings = objps
                        AddHandler TicketGuia.PrintPage, AddressOf GuiatrasladoTicket_CF
                        VistaPrevia.Document = TicketGuia
                        VistaPrevia.Document.DefaultPageSettings.Landscape = False
                        ' ShowDialog blocks until the user closes the preview, which renders pages
                        ' through the same handler and the shared fields set above.
                        VistaPrevia.ShowDialog()
                        VistaPrevia.Dispose()
                    Catch ex As Exception
                        ' Preview errors show only the message. No rollback is needed because no
                        ' number was taken.
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' Same steps as "Ticket", with tipoTicket 1 passed to the CF handler for the narrower
            ' layout choice.
            Case "Ticket Mini"
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler TicketGuia.PrintPage, AddressOf GuiatrasladoTicket_CF
                        If nrft = "0" Then
                            ' A new number is taken before any printing, so the catch below must
                            ' return it if the first Print throws.
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For t = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                TicketGuia.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            TicketGuia.DefaultPageSettings.Landscape = False
                            TicketGuia.PrintController = New StandardPrintController
                            TicketGuia.Print()
                            CopiasImpresas += 1
                        Next
                        GuiaTraslados = True

                    Catch ex As Exception
                        ' Same rule as the first branch: only a number taken in this call, with no
                        ' copy printed, is returned.
                        If nrft = "0" And CopiasImpresas = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        GuiaTraslados = False
                    End Try
                Else
                    Try
                        Dim objps As New PageSettings
                        Dim VistaPrevia As New PrintPreviewDialog
                        ' As in the first preview, new page settings drop the assigned printer and
                        ' nothing is numbered.
                        TicketGuia.DefaultPageSettings = objps
                        AddHandler TicketGuia.PrintPage, AddressOf GuiatrasladoTicket_CF
                        VistaPrevia.Document = TicketGuia
                        VistaPrevia.Document.DefaultPageSettings.Landscape = False
                        VistaPrevia.ShowDialog()
                        VistaPrevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            ' Uses the SF handler with tipoTicket 0, matching "Ticket" in every other step.
            Case "Ticket SF 40"
                tipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        AddHandler TicketGuia.PrintPage, AddressOf GuiatrasladoTicket_SF
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For t = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                TicketGuia.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            TicketGuia.DefaultPageSettings.Landscape = False
                            TicketGuia.PrintController = New StandardPrintController
                            TicketGuia.Print()
                            CopiasImpresas += 1

                        Next
                        GuiaTraslados = True

                    Catch ex As Exception
                        ' The number stays consumed once any copy has printed, even if a later
                        ' copy fails.
                        If nrft = "0" And CopiasImpresas = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        GuiaTraslados = False
                    End Try
                Else
                    Try
                        Dim objps As New PageSettings
                        Dim VistaPrevia As New PrintPreviewDialog
                        TicketGuia.DefaultPageSettings = objps
                        AddHandler TicketGuia.PrintPage, AddressOf GuiatrasladoTicket_SF
                        VistaPrevia.Document = TicketGuia
                        VistaPrevia.Document.DefaultPageSettings.Landscape = False
                        VistaPrevia.ShowDialog()
                        VistaPrevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            ' Uses the SF handler with tipoTicket 1, matching "Ticket SF 40" otherwise.
            Case "Ticket SF 30"
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler TicketGuia.PrintPage, AddressOf GuiatrasladoTicket_SF
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For t = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                TicketGuia.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            TicketGuia.DefaultPageSettings.Landscape = False
                            TicketGuia.PrintController = New StandardPrintController
                            TicketGuia.Print()
                            CopiasImpresas += 1

                        Next
                        GuiaTraslados = True

                    Catch ex As Exception
                        ' Rollback only for a fresh number with zero copies printed.
                        If nrft = "0" And CopiasImpresas = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        GuiaTraslados = False
                    End Try
                Else
                    Try
                        Dim objps As New PageSettings
                        Dim VistaPrevia As New PrintPreviewDialog
                        TicketGuia.DefaultPageSettings = objps
                        AddHandler TicketGuia.PrintPage, AddressOf GuiatrasladoTicket_SF
                        VistaPrevia.Document = TicketGuia
                        VistaPrevia.Document.DefaultPageSettings.Landscape = False
                        VistaPrevia.ShowDialog()
                        VistaPrevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            ' Any other model name, including an empty one, falls here and prints through
            ' Guiatraslado1.
            Case Else
                If VeroImprimir = False Then
                    Try
                        AddHandler TicketGuia.PrintPage, AddressOf Guiatraslado1
                        If nrft = "0" Then
                            ' The numbering rule is the same as in the ticket branches: "0" takes
                            ' a new number and copies; any other value reprints once.
                            NGuiaDespacho = AumentarNumbers("d"c)
                            Localcopias = NroCopiasTraslado
                        Else
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For t = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) Then
                                TicketGuia.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            TicketGuia.DefaultPageSettings.Landscape = False
                            TicketGuia.PrintController = New StandardPrintController
                            TicketGuia.Print()
                            CopiasImpresas += 1

                        Next
                        GuiaTraslados = True

                    Catch ex As Exception
                        ' The rollback condition matches the ticket branches, so the counter only
                        ' moves back when nothing was printed.
                        If nrft = "0" And CopiasImpresas = 0 Then
                            DisminuirNumbers("d"c)
                        End If
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
                        GuiaTraslados = False
                    End Try
                Else
                    Try
                        Dim objps As New PageSettings
                        Dim VistaPrevia As New PrintPreviewDialog
                        TicketGuia.DefaultPageSettings = objps
                        ' The preview uses the same handler as printing, so it shows the layout
                        ' that would print. It runs without the landscape setting being applied
                        ' from the printer path.
                        AddHandler TicketGuia.PrintPage, AddressOf Guiatraslado1
                        VistaPrevia.Document = TicketGuia
                        VistaPrevia.Document.DefaultPageSettings.Landscape = False
                        VistaPrevia.ShowDialog()
                        VistaPrevia.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
        End Select
    End Function

End Class
