' Prints or previews a dispatch guide for Facturacion. GuiaDespachos copies the caller's header
' values into class-level StringBuilders and fields and resets the page and item counters. It then
' picks a PrintPage handler from the print model and either prints one or more copies or opens a
' preview dialog. The handlers are attached with AddressOf and have only the event arguments, so
' the values they render must sit in class fields before Print or ShowDialog runs. A new guide
' takes its number from AumentarNumbers("d"), and a reprint reuses the number passed in.
Imports System.Data.OleDb
Imports System.Text
Imports System.Drawing.Printing
Imports System.Drawing
Imports merchant
Imports TfhkaNet.Imp.Fiscal
Imports System.Math
Imports System.Data.SqlClient
Partial Public Class Facturacion
#Region "Documentos"
    ''' <summary>
    ''' Passing nrft as "0" issues a new guide number and prints NroCopiasGuia + 1 copies. Any other
    ''' value reprints that number as a single copy. The function returns True only after every copy
    ''' has printed, and False when printing throws. The preview paths have no Return, so they give
    ''' the Boolean default, False.
    ''' </summary>
    Public Function GuiaDespachos(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal Obji As Object, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal Diridesp As String, ByVal tili As String, ByVal ndocvincula As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal Ndetalles As String, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal VeroImprimir As Boolean) As Boolean
        ' Loads the layout settings for the key "GD" plus the model name, for example "GDTicket"
        ' for the Ticket model.
        CargarConfDoc("GD" + ModelodeImpresionDoc)
        ' Val gives 0 when the option text is not numeric, so a missing setting leaves maxItems at
        ' 0.
        maxItems = Val(Plt_Opciones(20)) 'debe tener la configuracion para esto
        ' These counters and the start coordinates are class fields. They are reset on every call
        ' so that values from an earlier document do not carry into this one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        objtt = Obji
        ' Setting Length to 0 empties each reused StringBuilder before the new value is appended.
        clinti1.Length = 0
        Dim modif As String = ""
        ' The client line gets the "DEMO " prefix when Ltrue is False and LdemoX is anything other
        ' than 2. For example, Ltrue False with LdemoX 1 stores "DEMO " followed by the
        ' upper-cased client text.
        If Ltrue = False And LdemoX <> 2 Then modif = "DEMO "
        clinti1.Append(modif + clinti.ToUpper)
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
        page1 = 1
        ' Stores the index of the last row. For example, 5 rows give 4, and an empty table gives
        ' -1. objtt is typed Object, so Rows is resolved late and fails at run time if the object
        ' has no such member.
        maximoTotal = Val(objtt.Rows.Count) - 1
        ' A single PrintDocument serves every copy printed in this call, or the preview.
        Dim pdoc As New PrintDocument
        ' Counts completed Print calls. The Catch blocks use it to decide whether a newly taken
        ' number can be given back.
        Dim CopiasImpresas As Integer = 0
        ' valdiar que item esta sellecionado
        Select Case ModelodeImpresionDoc
            ' "Ticket" and "Ticket Mini" share the GuiaDespachoTicket_CF handler and differ only
            ' in tipoTicket, 0 versus 1.
            Case "Ticket"
                tipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespachoTicket_CF
                        ' "0" marks a new guide. Only this branch consumes a number from the "d"
                        ' sequence.
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d")
                            ' The loop runs from 0 to Localcopias inclusive. For example,
                            ' NroCopiasGuia 2 gives three Print calls, and a reprint gives one.
                            Localcopias = NroCopiasGuia
                        Else 'se imprime una copia que ya existe........
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For ab = 0 To Localcopias
                            ' The assigned printer is applied only when ValPrinter accepts it.
                            ' Otherwise the document goes to the printer that pdoc already holds.
                            If ValPrinter(ImpresoraAsignada) = True Then pdoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada 'tiene q ser la ruta de acceso a la impresora
                            pdoc.DefaultPageSettings.Landscape = False
                            ' StandardPrintController prints without the progress dialog that
                            ' PrintDocument shows by default.
                            pdoc.PrintController = New Printing.StandardPrintController
                            ' Each Print call raises PrintPage on the attached handler until the
                            ' handler reports no more pages.
                            pdoc.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' Only a number taken in this call, and only while no copy went out, is
                        ' given back with DisminuirNumbers. A reprint consumed no number.
                        If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("d")
                        ' ex.ToString puts the full exception text, including the stack trace, in
                        ' the message.
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, Title:="Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        ' A fresh PageSettings replaces the document defaults for the preview. No
                        ' printer name is set on this path.
                        Dim intprint As New PageSettings

                        ' Previewing takes no number and does not assign NGuiaDespacho, so the
                        ' handler sees whatever value that field already holds.
                        Dim printPrvDia As New PrintPreviewDialog()
                        ' Mando el documento al control PrintPreviewDialog
                        pdoc.DefaultPageSettings = intprint
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespachoTicket_CF
                        printPrvDia.Document = pdoc
                        printPrvDia.Document.DefaultPageSettings.Landscape = False
                        ' Muestro el control
                        printPrvDia.ShowDialog()
                        ' The dialog and the document are released once the preview window closes.
                        printPrvDia.Dispose()
                        pdoc.Dispose()
                    Catch ex As Exception
                        ' A preview failure only shows the message, and the function still returns
                        ' False.
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' tipoTicket 1 selects the smaller ticket variant within the same _CF handler.
            Case "Ticket Mini"
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespachoTicket_CF
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d")
                            Localcopias = NroCopiasGuia
                        Else 'se imprime una copia que ya existe........
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For abf = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then pdoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada 'tiene q ser la ruta de acceso a la impresora
                            pdoc.DefaultPageSettings.Landscape = False
                            pdoc.PrintController = New Printing.StandardPrintController
                            pdoc.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' This is the same rollback rule as in the Ticket branch.
                        If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("d")
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, Title:="Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        Dim intprint As New PageSettings

                        Dim printPrvDia As New PrintPreviewDialog()
                        ' The preview uses default page settings and the _CF handler, as in the
                        ' Ticket case.
                        pdoc.DefaultPageSettings = intprint
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespachoTicket_CF
                        printPrvDia.Document = pdoc
                        printPrvDia.Document.DefaultPageSettings.Landscape = False
                        printPrvDia.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' The "Ticket SF" models use the GuiaDespachoTicket_SF handler. "SF 40" sets
            ' tipoTicket 0 and "SF 30" sets 1.
            Case "Ticket SF 40"
                tipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespachoTicket_SF
                        ' Numbering, copy count and rollback follow the same rules as the Ticket
                        ' branch.
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d")
                            Localcopias = NroCopiasGuia
                        Else 'se imprime una copia que ya existe........
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For ab = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then pdoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada 'tiene q ser la ruta de acceso a la impresora
                            pdoc.DefaultPageSettings.Landscape = False
                            pdoc.PrintController = New Printing.StandardPrintController
                            pdoc.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' A number is returned only if it was taken in this call and no copy
                        ' printed.
                        If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("d")
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, Title:="Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        Dim intprint As New PageSettings

                        Dim printPrvDia As New PrintPreviewDialog()
                        ' Mando el documento al control PrintPreviewDialog
                        pdoc.DefaultPageSettings = intprint
                        ' The preview renders through the same _SF handler as printing does.
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespachoTicket_SF
                        printPrvDia.Document = pdoc
                        printPrvDia.Document.DefaultPageSettings.Landscape = False
                        ' Muestro el control
                        printPrvDia.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' "SF 30" differs from "SF 40" only in tipoTicket being 1.
            Case "Ticket SF 30"
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespachoTicket_SF
                        If nrft = "0" Then
                            NGuiaDespacho = AumentarNumbers("d")
                            Localcopias = NroCopiasGuia
                        Else 'se imprime una copia que ya existe........
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For abf = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then pdoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada 'tiene q ser la ruta de acceso a la impresora
                            pdoc.DefaultPageSettings.Landscape = False
                            pdoc.PrintController = New Printing.StandardPrintController
                            pdoc.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' After at least one copy has printed, the number stays used even though
                        ' the function returns False.
                        If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("d")
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, Title:="Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        Dim intprint As New PageSettings

                        Dim printPrvDia As New PrintPreviewDialog()
                        pdoc.DefaultPageSettings = intprint
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespachoTicket_SF
                        printPrvDia.Document = pdoc
                        printPrvDia.Document.DefaultPageSettings.Landscape = False
                        printPrvDia.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' Any other model name, including an empty one, falls through to the page layout drawn
            ' by GuiaDespacho1.
            Case Else
                If VeroImprimir = False Then
                    Try
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespacho1
                        If nrft = "0" Then
                            ' New guides take the next "d" number here exactly as in the ticket
                            ' models.
                            NGuiaDespacho = AumentarNumbers("d")
                            Localcopias = NroCopiasGuia
                        Else 'se imprime una copia que ya existe........
                            NGuiaDespacho = nrft
                            Localcopias = 0
                        End If
                        For ab = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then pdoc.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada 'tiene q ser la ruta de acceso a la impresora
                            pdoc.DefaultPageSettings.Landscape = False
                            pdoc.PrintController = New Printing.StandardPrintController
                            pdoc.Print()
                            CopiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        ' The same rollback rule applies to page-layout guides.
                        If nrft = "0" And CopiasImpresas = 0 Then DisminuirNumbers("d")
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, Title:="Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        Dim intprint As New PageSettings

                        Dim printPrvDia As New PrintPreviewDialog()
                        ' Mando el documento al control PrintPreviewDialog
                        pdoc.DefaultPageSettings = intprint
                        ' Only in this preview branch is the handler attached after
                        ' DefaultPageSettings has been replaced, the same order the ticket
                        ' previews use.
                        AddHandler pdoc.PrintPage, AddressOf GuiaDespacho1
                        printPrvDia.Document = pdoc
                        printPrvDia.Document.DefaultPageSettings.Landscape = False
                        ' Muestro el control
                        printPrvDia.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
        End Select
    End Function
#End Region
End Class
