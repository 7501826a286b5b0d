' Prints quotes (presupuestos) for this form and draws a plain-text receipt page. PresupuestoMake
' maps the model name, loads its document settings and copies every argument into class-level
' fields and builders. It resets the item counters and the vertical cursor Cory, then creates a
' PrintDocument and attaches ElpresuPuesto, ElpresuPuestoB or ElPresupuestoTicket according to the
' model. The job goes straight to the assigned printer when ValPrinter accepts it, through a print
' dialog otherwise, or to a preview window when VeroImprimir is True. ReciboPosV is a separate
' PrintPage handler that draws the lines of the text file named by VarIstrD, starting at the
' current Cory.
Imports System.Drawing.Printing

Partial Public Class Facturacion

    '###############################################################
    '###############################################################
    '----------------------PRINT DOCUMENT PARA PRESUPUESTO---------
    '###############################################################
    '###############################################################
    Private Sub ReciboPosV(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Acor is the line height in points and ACor2 the maximum characters kept per line; both
        ' stay fixed for the whole page.
        Dim _FontRegular As String = "Arial"
        Dim _Font As Font
        Dim Acor As Integer
        Dim ACor2 As Short

        _Font = New Font(_FontRegular, 8, FontStyle.Regular)
        Acor = 12
        ACor2 = 40
        Try

            ' A missing file ends the handler with nothing drawn; the outer Finally still disposes
            ' the font, and HasMorePages keeps its default of False.
            If My.Computer.FileSystem.FileExists(VarIstrD.ToString) = True Then

            Else
                Exit Sub
            End If
            Dim casos As New System.Text.StringBuilder
            casos.Length = 0

            Try
                ' File number 1 is hard-coded, so no other file may be open under that number
                ' while this runs. A read error is swallowed, so whatever lines were read before
                ' it are still drawn.
                FileOpen(1, VarIstrD.ToString, OpenMode.Input)
                Dim command As String
                Dim cad1(6) As String
                Do While Not EOF(1)
                    command = LineInput(1)
                    ' Each line is stored with a "|" separator, so a line that itself contains "|"
                    ' is split and printed as several lines.
                    casos.Append(command + "|")
                Loop
                FileClose(1)
            Catch ex As Exception

            Finally
                FileClose(1)
            End Try

            ' In VB a string compared to Nothing with = is compared to the empty string, so this
            ' exits when the file had no lines.
            If casos.ToString = Nothing Then Exit Sub
            ' The extra "|" adds one more empty element. For lines "A" and "B" the text is
            ' "A|B||", Split gives "A","B","","", UBound is 3, and the loop draws indices 0 to 2:
            ' "A", "B" and one blank line.
            Dim Linrs() As String = Split(casos.ToString + "|", "|")

            ' _Font is replaced by the font CambiarFuente returns, so that returned font is what
            ' the Finally disposes.
            _Font = CambiarFuente(_Font, New Font(_FontRegular, 8, FontStyle.Regular))

            For g4 As Integer = 0 To UBound(Linrs) - 1

                ' Lines are cut to 40 characters. Cory is class-level and not reset here, so
                ' drawing continues from its current value; PresupuestoMake sets it to 20. Each
                ' line moves it down 12, e.g. the third line is drawn at 44.
                ev.Graphics.DrawString(Strings.Left(Linrs(g4), ACor2), _Font, Brushes.Black, 0, Cory)
                Cory += Acor
            Next
        Catch ex As Exception

        Finally
            _Font.Dispose()
        End Try

        ' Everything goes on one page; lines past the bottom edge are not moved to a further page.
        ' This line runs even when an exception was swallowed above.
        ev.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Returns False only when direct or dialog printing throws. Preview errors are only shown, and
    ''' an unrecognised model prints nothing; both cases still return True.
    ''' </summary>
    Public Function PresupuestoMake(ByVal nrft As String, ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal MoneDa As String, ByVal MoneTCambio As Double, ByVal tasac As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, VeroImprimir As Boolean) As Boolean

        ' "Tipo 3" becomes "Completo", and "Tipo 1" or "Tipo 2" become "Estandar"; any other name,
        ' such as "Ticket", passes through unchanged. The result both builds the settings key
        ' ("Tipo 3" gives "PRCompleto") and picks the Select Case branch below.
        If ModelodeImpresionDoc = "Tipo 3" Then
            ModelodeImpresionDoc = "Completo"
        ElseIf ModelodeImpresionDoc = "Tipo 2" Or ModelodeImpresionDoc = "Tipo 1" Then
            ModelodeImpresionDoc = "Estandar"
        End If

        CargarConfDoc("PR" + ModelodeImpresionDoc)
        ' Val turns a non-numeric option into 0.
        maxItems = Val(Plt_Opciones(20))
        ' The counters and cursor are reset for each call, so a new job does not inherit the
        ' position of a previous one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True
        objtt = Obji
        ' Each builder is emptied before it is filled, so no text from an earlier quote carries
        ' over.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)

        clinti1.Length = 0
        Dim cnvLT As String = ""
        ' The name gets a "DEMO " prefix when Ltrue is False and LdemoX is not 2, and is
        ' upper-cased, e.g. "cliente" becomes "DEMO CLIENTE".
        If Ltrue = False And LdemoX <> 2 Then
            cnvLT = "DEMO "
        End If
        clinti1.Append(cnvLT + clinti.ToUpper)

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

        montoSub = SubTotal
        montoApagar1 = MontoTotalPropio
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        retIva = retencionIva
        retIslr = retencionislr
        Mipago1 = Mipago

        MonedaSe.Length = 0
        MonedaSe.Append(MoneDa)
        LocalVmoneda1 = MoneTCambio

        b1 = b1a
        b2 = b2a
        b3 = b3a
        b4 = b4a
        be = bea
        i1 = i1a
        i2 = i2a
        i3 = i3a
        Cond_pago1 = Cond_pago
        PedNum1 = nrft
        ' objtt is late-bound and must expose Rows; an empty table gives -1. This line is outside
        ' any Try, so a failure here reaches the caller.
        maximoTotal = objtt.Rows.Count - 1
        Dim pp As PrintDocument = New PrintDocument()

        ' Every branch sets up pp the same way and differs only in the handler attached.
        Select Case ModelodeImpresionDoc
            Case "Estandar"
                If VeroImprimir = False Then
                    Try
                        ' A printer accepted by ValPrinter is printed to directly with no dialog.
                        ' StandardPrintController sends the job without showing a progress window.
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pp.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler pp.PrintPage, AddressOf ElpresuPuesto
                            pp.PrintController = New StandardPrintController()
                            pp.Print()
                        Else
                            ' Otherwise the user picks a printer. The handler is attached only on
                            ' OK, so Cancel prints nothing and the function still returns True.
                            Dim configuracionImpresion As PageSettings = New PageSettings()

                            Dim ventanaVistaPrevia As PrintPreviewDialog = New PrintPreviewDialog()
                            Dim dialogoImprimir As PrintDialog = New PrintDialog()
                            dialogoImprimir.UseEXDialog = True
                            ' Fresh PageSettings replace the document defaults before the dialog
                            ' reads them.
                            pp.DefaultPageSettings = configuracionImpresion  'cambio
                            dialogoImprimir.Document = pp

                            Dim respuestaDialogoImprimir As DialogResult = dialogoImprimir.ShowDialog()
                            If respuestaDialogoImprimir = DialogResult.OK Then
                                AddHandler pp.PrintPage, AddressOf ElpresuPuesto
                                pp.DefaultPageSettings.Landscape = False
                                pp.PrintController = New StandardPrintController()
                                pp.Print()
                            End If
                        End If
                    Catch ex As Exception
                        ' The full exception text is shown, and False tells the caller the quote
                        ' was not printed.
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try

                        Dim configuracionImpresion As PageSettings = New PageSettings()
                        Dim ventanaVistaPrevia As PrintPreviewDialog = New PrintPreviewDialog()

                        ' This Landscape value is lost when DefaultPageSettings is replaced on the
                        ' next line; portrait is set again on the new settings further down.
                        pp.DefaultPageSettings.Landscape = False
                        pp.DefaultPageSettings = configuracionImpresion   'cambio
                        AddHandler pp.PrintPage, AddressOf ElpresuPuesto
                        ventanaVistaPrevia.Document = pp
                        ventanaVistaPrevia.Document.DefaultPageSettings.Landscape = False
                        ' The preview window runs the attached handler to render the pages, so all
                        ' the fields above must already be set by this point.
                        ventanaVistaPrevia.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' This is the same flow as "Estandar", but with the ElpresuPuestoB layout.
            Case "Completo"
                If VeroImprimir = False Then
                    Try
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pp.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler pp.PrintPage, AddressOf ElpresuPuestoB
                            pp.PrintController = New StandardPrintController()
                            pp.Print()
                        Else
                            Dim configuracionImpresion As PageSettings = New PageSettings()
                            Dim ventanaVistaPrevia As PrintPreviewDialog = New PrintPreviewDialog()
                            Dim dialogoImprimir As PrintDialog = New PrintDialog()
                            dialogoImprimir.UseEXDialog = True
                            pp.DefaultPageSettings = configuracionImpresion   'cambio
                            dialogoImprimir.Document = pp

                            Dim respuestaDialogoImprimir As DialogResult = dialogoImprimir.ShowDialog()
                            If respuestaDialogoImprimir = DialogResult.OK Then
                                AddHandler pp.PrintPage, AddressOf ElpresuPuestoB
                                pp.DefaultPageSettings.Landscape = False
                                pp.PrintController = New StandardPrintController()
                                pp.Print()
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try

                        Dim configuracionImpresion As PageSettings = New PageSettings()
                        Dim ventanaVistaPrevia As PrintPreviewDialog = New PrintPreviewDialog()

                        pp.DefaultPageSettings.Landscape = False
                        pp.DefaultPageSettings = configuracionImpresion 'cambio
                        AddHandler pp.PrintPage, AddressOf ElpresuPuestoB
                        ventanaVistaPrevia.Document = pp
                        ventanaVistaPrevia.Document.DefaultPageSettings.Landscape = False
                        ventanaVistaPrevia.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Ticket"
                ' tipoTicket is the only setting that distinguishes this branch from "Ticket Mini"
                ' (which sets 1); both use ElPresupuestoTicket, and the value is set before any
                ' printing starts.
                tipoTicket = 0
                If VeroImprimir = False Then
                    Try
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pp.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler pp.PrintPage, AddressOf ElPresupuestoTicket
                            pp.PrintController = New StandardPrintController()
                            pp.Print()
                        Else
                            Dim configuracionImpresion As PageSettings = New PageSettings()

                            Dim ventanaVistaPrevia As PrintPreviewDialog = New PrintPreviewDialog()
                            Dim dialogoImprimir As PrintDialog = New PrintDialog()
                            dialogoImprimir.UseEXDialog = True
                            pp.DefaultPageSettings = configuracionImpresion  'cambio
                            dialogoImprimir.Document = pp

                            Dim respuestaDialogoImprimir As DialogResult = dialogoImprimir.ShowDialog()
                            If respuestaDialogoImprimir = DialogResult.OK Then
                                AddHandler pp.PrintPage, AddressOf ElPresupuestoTicket
                                pp.DefaultPageSettings.Landscape = False
                                pp.PrintController = New StandardPrintController()
                                pp.Print()
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try

                        Dim configuracionImpresion As PageSettings = New PageSettings()
                        Dim ventanaVistaPrevia As PrintPreviewDialog = New PrintPreviewDialog()

                        pp.DefaultPageSettings.Landscape = False
                        pp.DefaultPageSettings = configuracionImpresion  'cambio
                        AddHandler pp.PrintPage, AddressOf ElPresupuestoTicket
                        ventanaVistaPrevia.Document = pp
                        ventanaVistaPrevia.Document.DefaultPageSettings.Landscape = False
                        ventanaVistaPrevia.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Ticket Mini"
                ' Sets the other ticket variant for the shared ticket handler; the flow after this
                ' matches the "Ticket" branch.
                tipoTicket = 1
                If VeroImprimir = False Then
                    Try
                        If ValPrinter(ImpresoraAsignada) = True Then
                            pp.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler pp.PrintPage, AddressOf ElPresupuestoTicket
                            pp.PrintController = New StandardPrintController()
                            pp.Print()
                        Else
                            Dim configuracionImpresion As PageSettings = New PageSettings()
                            Dim ventanaVistaPrevia As PrintPreviewDialog = New PrintPreviewDialog()
                            Dim dialogoImprimir As PrintDialog = New PrintDialog()
                            dialogoImprimir.UseEXDialog = True
                            pp.DefaultPageSettings = configuracionImpresion  'cambio
                            dialogoImprimir.Document = pp

                            Dim respuestaDialogoImprimir As DialogResult = dialogoImprimir.ShowDialog()
                            If respuestaDialogoImprimir = DialogResult.OK Then
                                AddHandler pp.PrintPage, AddressOf ElPresupuestoTicket
                                pp.DefaultPageSettings.Landscape = False
                                pp.PrintController = New StandardPrintController()
                                pp.Print()
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try

                        Dim configuracionImpresion As PageSettings = New PageSettings()
                        Dim ventanaVistaPrevia As PrintPreviewDialog = New PrintPreviewDialog()

                        pp.DefaultPageSettings.Landscape = False
                        pp.DefaultPageSettings = configuracionImpresion  'cambio

                        AddHandler pp.PrintPage, AddressOf ElPresupuestoTicket
                        ventanaVistaPrevia.Document = pp
                        ventanaVistaPrevia.Document.DefaultPageSettings.Landscape = False
                        ventanaVistaPrevia.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If


        End Select
        ' Also reached after a cancelled dialog, a failed preview or an unmatched model.
        Return True
    End Function

End Class
