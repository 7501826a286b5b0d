' Exports the document shown on this form to a tab-separated text file and handles the actions
' that annul it, return all or part of it, adjust it with a credit note, or export it. The action
' handlers read the same shared state before acting: lblcliente (the annulled marker), the
' returned-quantity and total-articles labels, ltipo (the document type), the line grid db1 and
' the in-process grid Db2. Once those checks pass, they load lines into the note with
' AgregaraNota, recalculate with AutosumaEmisiones, then reload or re-sum payments with
' CargarPagos and SumaPagos, always in that order. ExportFactura catches every exception and
' reports success only through its Boolean result.
Imports MySql.Data.MySqlClient

Imports System.Drawing.Printing
Imports zxing

Partial Public Class Emisiones
    Inherits Form

    ''' <summary>
    ''' Writes company header, document header, one line per grid row and a totals block, returning
    ''' True on success and False on any exception. Grid columns read are 0 quantity, 1 code, 2
    ''' description, 7 warranty, 3 price, 4 subtotal and 5 tax name; every amount is converted by
    ''' LTmonedaCH using lblvtasaCambioX.Text and MoneD, then formatted "#,##0.00".
    ''' </summary>
    Function ExportFactura(etipo As String, ByVal nrft As String, ByVal nfile As String, det_Pago As String, Obji As Object, SubTotal As Double, MontoTotalPropio As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, Nrodocafect As String, Fechafect As String, Mipago As Double, mensajeNuevo As String, PedNum As Integer, b1a As Double, b2a As Double, b3a As Double, bea As Double, i1a As Double, i2a As Double, i3a As Double, MoneD As String, Optional VeroImprimir As Boolean = False) As Boolean
        Dim DGV1 As DataGridView = Obji

        Try

            ' File number 1 is fixed. The name is nfile, etipo, a space, nrft and ".xls" joined
            ' directly, so nfile "C:\Exp\" with etipo "FCT" and nrft "00012" gives "C:\Exp\FCT
            ' 00012.xls". The content is plain tab-separated lines, not a binary workbook.
            FileOpen(1, nfile & etipo & " " & nrft & ".xls", OpenMode.Output)

            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, IDpais.ToString & ": " & RifEmpresa.ToString)
            PrintLine(1, DirEmpresa.ToString)
            PrintLine(1, TelEmpresa.ToString)
            PrintLine(1, "")

            Dim i As Integer
            ' The default means any etipo outside the four listed codes is still labelled as an
            ' invoice.
            Dim TMod As String = "Factura "
            Select Case etipo
                Case "FCT"
                    TMod = "Factura "
                Case "NCD"
                    TMod = "Nota de Credito "
                Case "NDB"
                    TMod = "Nota de Débito "
                Case "NTE"
                    TMod = "Nota de Entrega "
            End Select
            PrintLine(1, TMod & vbTab & nrft)
            PrintLine(1, "Fecha: " & vbTab & FechaEmite)

            ' Credit and debit notes print the invoice they are linked to instead of a payment
            ' condition. Other types print CREDITO when Cond_pago is True and CONTADO otherwise,
            ' both followed by the due date.
            If etipo = "NCD" Or etipo = "NDB" Then
                PrintLine(1, TMod & "Vinculada a la Factura " & Nrodocafect & ", de Fecha: " & Fechafect)
            Else
                If Cond_pago = True Then
                    PrintLine(1, "Condición de Pago: CREDITO,   Vence: " & FechaVence)
                Else
                    PrintLine(1, "Condición de Pago: CONTADO,   Vence: " & FechaVence)
                End If
            End If

            PrintLine(1, "Cliente" & vbTab & clinti)
            PrintLine(1, IDpais.ToString & vbTab & cii)
            PrintLine(1, "Teléfono:" & vbTab & tili)
            ' The vendor name is cut to 25 characters.
            PrintLine(1, "Vendedor:" & vbTab & Strings.Left(vendedor, 25))
            PrintLine(1, "Dirección:" & vbTab & diri)
            PrintLine(1, "Transporte #: " & vbTab & Transporte)

            PrintLine(1, "")
            PrintLine(1, "Cantidad" & vbTab & "Código" & vbTab & "Descripción" & vbTab & "Garantía" & vbTab & "Precio " & MoneD & vbTab & "Sub Total " & MoneD & vbTab & IVApais.ToString)

            For i = 0 To DGV1.RowCount - 1
                Dim NomIva As String
                ' The row's tax name is matched against tax names 1 to 3 to choose the printed
                ' rate label. Any other name, including tax names 0 or 4, prints "(E)".
                If DGV1.Item(5, i).Value = ModMain.DevTaxNameSTR(1) Then
                    NomIva = Iva1
                ElseIf DGV1.Item(5, i).Value = ModMain.DevTaxNameSTR(2) Then
                    NomIva = Iva2
                ElseIf DGV1.Item(5, i).Value = ModMain.DevTaxNameSTR(3) Then
                    NomIva = Iva3
                Else
                    NomIva = "(E)"
                End If
                PrintLine(1, DGV1.Item(0, i).Value & vbTab & DGV1.Item(1, i).Value & vbTab & DGV1.Item(2, i).Value & vbTab & DGV1.Item(7, i).Value & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, DGV1.Item(3, i).Value, MoneD), "#,##0.00") & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, DGV1.Item(4, i).Value, MoneD), "#,##0.00") & vbTab & NomIva)
            Next
            PrintLine(1, "")
            ' Every total goes through the same conversion as the rows, so the whole file is
            ' expressed in MoneD.
            PrintLine(1, "SUB TOTAL " & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, SubTotal, MoneD), "#,##0.00"))
            PrintLine(1, "DESCUENTOS " & prdes & " % " & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, Tot_Desc, MoneD), "#,##0.00"))
            PrintLine(1, "RECARGOS " & prRec & " % " & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, Tot_Recargo, MoneD), "#,##0.00"))
            PrintLine(1, "TOTAL EXENTO " & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, bea, MoneD), "#,##0.00"))

            ' The three base and tax pairs are always printed in the order 1, 2, 3, even when
            ' their amounts are zero.
            PrintLine(1, "Base Imponible " & Iva1 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, b1a, MoneD), "#,##0.00"))
            PrintLine(1, ModMain.IVApais.ToString & " " & Iva1 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, i1a, MoneD), "#,##0.00"))

            PrintLine(1, "Base Imponible " & Iva2 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, b2a, MoneD), "#,##0.00"))
            PrintLine(1, ModMain.IVApais.ToString & " " & Iva2 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, i2a, MoneD), "#,##0.00"))

            PrintLine(1, "Base Imponible " & Iva3 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, b3a, MoneD), "#,##0.00"))
            PrintLine(1, ModMain.IVApais.ToString & " " & Iva3 & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, i3a, MoneD), "#,##0.00"))

            PrintLine(1, "TOTAL " & MoneD & vbTab & Format(LTmonedaCH(lblvtasaCambioX.Text, MontoTotalPropio, MoneD), "#,##0.00"))
            ' The amount in words is built from the converted total, so it matches the TOTAL line
            ' above it.
            PrintLine(1, "Son " & MoneD & " " & Num2Text(LTmonedaCH(lblvtasaCambioX.Text, MontoTotalPropio, MoneD)))

            FileClose(1)
            Return True

        Catch ex As Exception
            ' Closing file number 1 here frees it for the next export. A partly written file stays
            ' on disk and the caller only sees False.
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the checks in a fixed order and exits at the first failure: operators on shift, not
    ''' already annulled, not processed, not pre-reconversion, a supported type, and not fully
    ''' returned. It then shows warnings, calls Legaliza, asks for confirmation and calls Seguro.
    ''' Only after all of that does it prepare the annulment screen.
    ''' </summary>
    Private Sub AnularDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnularDocumentoToolStripMenuItem.Click
        If VerificarOperadoresEnTurno() = False Then
            Exit Sub
        End If
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento ya está anulado!", vbExclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        ' "DOCUMENTO PROCESADO" is 19 characters long, so any tag that starts with that phrase
        ' blocks the annulment.
        If Strings.Left(CStr(lbltel.Tag), 19) = "DOCUMENTO PROCESADO" Then
            MsgBox("¡El documento ya fue Facturado, No se puede anular!", vbExclamation, "Documento Procesado")
            Exit Sub
        End If

        If MyCodeCountry = 862 And MostrarReconvertido = True Then
            MsgBox("¡El documento actual no puede ser modificado ya que pertenece al periodo antes de la reconversión!", vbExclamation, "Reconversión monetaria del 01 de Octubre del 2021")
            Exit Sub
        End If
        Dim Operacion As Boolean = False
        If ltipo.Text = "FCT" Or ltipo.Text = "NDB" Or ltipo.Text = "NCD" Or ltipo.Text = "NTE" Then
            Operacion = True
        End If

        If Operacion = False Then
            MsgBox("¡No válido para este documento!", vbExclamation, "Imposible anular")
            Exit Sub
        End If

        ' Only a complete return blocks here: 5 returned of 5 articles stops the annulment, while
        ' 2 of 5 lets it continue.
        If CDbl(lblqtydevuelto.Text) = CDbl(lbltotalarticulos1.Text) Then
            MsgBox("¡Este documento presenta una Devolución aplicada o en proceso!", vbExclamation, "Documento con Devolución o Ajuste aplicado")
            Exit Sub
        End If

        ' This message is a warning only and offers no way to cancel; cancelling happens at the
        ' Yes/No question below.
        MsgBox("¡La anulación solo afecta los datos del sistema, no los equipos fiscales, Si anula este documento No podrá Revertirse!", vbCritical, "Anular Documento N. " & ldoc.Text)

        If ltipo.Text = "NCD" Then
            MsgBox("¡Anular una nota de Crédito no afecta los productos, ni la factura original ya que esta fue afectada con este documento!", vbExclamation, "Aclaratoria Importante")
        End If

        If Legaliza() = False Then
            Exit Sub
        End If

        Dim Resp As Short
        Resp = MsgBox("¿Confirme la Anulación del Documento (" & ltipo.Text & ") " & ldoc.Text & " en el Sistema?", vbQuestion + vbYesNo, "Anular Documento Nro. " & ldoc.Text)
        ' 7 is the value MsgBox returns when the No button is pressed.
        If Resp = 7 Then Exit Sub

        Seguro(59, "Anular Documento (" & ltipo.Text & ") " & ldoc.Text & " " & lblcliente.Text)
        ' The annulment continues only when HRespA is True after the call to Seguro.
        If HRespA = False Then
            Exit Sub
        End If

        ' Nothing is stored at this point. The screen is only loaded and relabelled for annulment,
        ' and btnAplicar, renamed there, is the next step.
        PrepararAnulacionPrimero()


    End Sub

    ''' <summary>
    ''' Loads every line into the note (AgregaraNota with True), recalculates, moves to the second
    ''' tab and relabels the captions for annulment. It then disables full return, adjustment and
    ''' both grids so the annulment set cannot be changed before it is applied.
    ''' </summary>
    Sub PrepararAnulacionPrimero()
        AgregaraNota(0, 0, True)
        AutosumaEmisiones()
        TabControl1.SelectTab(1)
        ' Val returns 0 for non-numeric text, so LblPedidoE gets 0 in that case.
        LblPedidoE.Text = Val(lblpedido.Text)
        btnAplicar.Text = "Procesar Anulación"

        Label11.Text = "Total Anulación por  Documento"
        TabPage2.Text = "Anulaciones - Detalles"
        TabPage4.Text = "Medios de Devolución por Anulación"
        SumaPagos()
        tlallncd.Enabled = False
        tlncadjust.Enabled = False
        db1.Enabled = False
        Db2.Enabled = False

    End Sub

    ''' <summary>
    ''' True covers the form with Plock and disables the menu, tabs and toolstrip, and False
    ''' restores them. The waiting text is set only when locking. Refresh repaints at once so the
    ''' overlay is visible before the caller goes on working on the same thread.
    ''' </summary>
    Private Sub BloquearPantalla(truep As Boolean)
        If truep = True Then
            lbllinka.Text = "Espere mientras se Imprime la Nota de Crédito"
            Plock.Dock = DockStyle.Fill
            MenuStrip1.Enabled = False
            TabControl1.Enabled = False
            ToolStrip1.Enabled = False
        Else
            Plock.Dock = DockStyle.None
            MenuStrip1.Enabled = True
            TabControl1.Enabled = True
            ToolStrip1.Enabled = True
        End If
        Plock.Visible = truep
        Refresh()

    End Sub

    ''' <summary>
    ''' Full return of an invoice. Legaliza runs before any other check, and an empty grid exits
    ''' without a message.
    ''' </summary>
    Private Sub button2_Click(sender As Object, e As EventArgs) Handles tlallncd.Click
        If Legaliza() = False Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", vbExclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        ' The equality test catches a complete return and the greater-than test below catches a
        ' partial one, so any returned quantity above zero blocks a full return. The text is
        ' converted to a number for the comparison.
        If CDbl(lblqtydevuelto.Text) = CDbl(lbltotalarticulos1.Text) Then
            MsgBox("¡Este documento presenta una Devolución aplicada o en proceso!", vbExclamation, "Documento con Devolución o Ajuste aplicado")
            Exit Sub
        End If

        If lblqtydevuelto.Text > 0 Then
            MsgBox("¡Este documento presenta una Devolución parcial aplicada o en proceso!", vbExclamation, "Documento con Devolución o Ajuste aplicado")
            MsgBox("¡No puede aplicar una devolución completa, considerando que ya fue alterada parcialmente!", vbExclamation, "Documento con Devolución o Ajuste aplicado")

            Exit Sub
        End If

        If db1.Rows.Count = 0 Then Exit Sub

        ' Only invoices are handled, and other types do nothing. Payments are loaded for the order
        ' number already held in LblPedidoE, which is not set in this method.
        If ltipo.Text = "FCT" Then
            AgregaraNota(0, 0, True)
            AutosumaEmisiones()
            TabControl1.SelectTab(1)
            CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(ltipo.Text))
            SumaPagos()
        End If

    End Sub

    ''' <summary>
    ''' Returns part of the selected row Slrow1. The available quantity is column 0 minus column 18,
    ''' the amount already in process: 3 sold with 1 in process leaves 2.
    ''' </summary>
    Private Sub btndevol_Click(sender As Object, e As EventArgs) Handles btndevol.Click
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", vbExclamation, "Documento Anulado")
            Exit Sub
        End If
        If IsNumeric(db1.Item(0, Slrow1).Value) = False Then Exit Sub
        If IsNumeric(db1.Item(18, Slrow1).Value) = False Then
            ' A non-numeric in-process cell is written back as 0, so later reads of the grid find
            ' a number.
            db1.Item(18, Slrow1).Value = 0
        End If

        Dim NotInProcess As Double = db1.Item(18, Slrow1).Value

        Dim mycant As Double = db1.Item(0, Slrow1).Value

        mycant -= NotInProcess

        If mycant = 0 Then
            MsgBox("¡El documento actual no tiene existencias disponibles para devolver, ya que presenta una devolución aplicada o en proceso!", vbExclamation, "Devolución aplicada o en proceso")
        Else

            Dim VinterNum As Double

            ' When exactly one unit remains and the row's unit of measure equals
            ' DevUniMedidaStr(0), that unit is returned directly. Otherwise the empaque dialog
            ' asks for the quantity, defaulting to 1 or to the remaining fraction when less than
            ' 1, so 0.5 remaining gives 0.5.
            If mycant = 1 And db1.Item(6, Slrow1).Value = ModMain.DevUniMedidaStr(0) Then
                VinterNum = 1
                AgregaraNota(Slrow1, VinterNum, False)
                AutosumaEmisiones()
                CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(ltipo.Text))
                SumaPagos()
            Else
                empaque.myWay(1)
                empaque.txtexistencia.Text = 1
                If mycant < 1 Then
                    empaque.txtexistencia.Text = mycant
                End If
                ' The Tag carries the row index into the dialog.
                empaque.txtexistencia.Tag = Slrow1
                empaque.Text = "Devolver"
                empaque.ShowDialog()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts an adjustment credit note for an invoice. It is refused when the note total has
    ''' already reached the sale total or when Db2 already holds a return in process.
    ''' </summary>
    Private Sub tlncadjust_Click(sender As Object, e As EventArgs) Handles tlncadjust.Click

        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", vbExclamation, "Documento Anulado previamente")
            Exit Sub
        End If

        If MyCodeCountry = 862 And MostrarReconvertido = True Then
            MsgBox("¡El documento actual no puede ser modificado ya que pertenece al periodo antes de la reconversión!", vbExclamation, "Reconversión monetaria del 01 de Octubre del 2021")
            Exit Sub
        End If
        If CDbl(LblTotalNota.Text) >= CDbl(lbltotalventa.Text) Then
            MsgBox("¡Se ha superado el total máximo de la venta!", vbExclamation, "Nota de Credito")
        Else
            If Db2.Rows.Count > 0 Then
                MsgBox("¡El documento actual presenta una devolución en proceso!", vbExclamation, "Devolución aplicada o en proceso")
                Exit Sub
            End If
            Dim AJ1, AJ2, AJ3, AJ4, AJ0, iv5, i As Integer
            If ltipo.Text = "FCT" Then
                TabControl1.SelectTab(1)
                AutosumaNotaCredito()

                NotaAjust.nuevo()

                For i = 0 To db1.Rows.Count - 1
                    ' Lines whose column 25 rate resolves to "IVANOREG" are counted, and any such
                    ' line stops the adjustment with a message giving the count.
                    Dim myDocNow As String = DevTaxNowValorSTR(CDbl(db1.Item(25, i).Value))
                    If myDocNow = "IVANOREG" Then
                        iv5 += 1
                    End If
                    If db1.Item(5, i).Value = ModMain.DevTaxNameSTR(1) Then
                        AJ1 += 1
                    ElseIf db1.Item(5, i).Value = ModMain.DevTaxNameSTR(2) Then
                        AJ2 += 1
                    ElseIf db1.Item(5, i).Value = ModMain.DevTaxNameSTR(3) Then
                        AJ3 += 1
                    ElseIf db1.Item(5, i).Value = ModMain.DevTaxNameSTR(4) Then
                        AJ4 += 1
                    ElseIf db1.Item(5, i).Value = ModMain.DevTaxNameSTR(0) Then
                        AJ0 += 1
                    End If
                Next

                If iv5 > 0 Then
                    MsgBox("¡Existe un valor de " & ModMain.IVApais.ToString & " incorrecto en " & iv5 & " Items !", vbExclamation, ModMain.IVApais.ToString & " Incorrecto")
                    Exit Sub
                End If

                Dev_Tax_ListAdd(NotaAjust.cmbiva)
                NotaAjust.cmbiva.Enabled = False

                ' Non-contributors always get tax name 0. For contributors, when every counted
                ' line has the same one of the five tax names, the combo is preset and stays
                ' locked. For example, 3 lines with name 1 and none with the others locks name 1,
                ' while mixing names 1 and 0 unlocks the combo for the user to choose.
                If IsContribuyente = False Then
                    NotaAjust.cmbiva.Text = ModMain.DevTaxNameSTR(0)
                Else
                    If AJ1 > 0 And AJ2 = 0 And AJ3 = 0 And AJ4 = 0 And AJ0 = 0 Then
                        NotaAjust.cmbiva.Text = ModMain.DevTaxNameSTR(1)
                    ElseIf AJ1 = 0 And AJ2 > 0 And AJ3 = 0 And AJ4 = 0 And AJ0 = 0 Then
                        NotaAjust.cmbiva.Text = ModMain.DevTaxNameSTR(2)
                    ElseIf AJ1 = 0 And AJ2 = 0 And AJ3 > 0 And AJ4 = 0 And AJ0 = 0 Then
                        NotaAjust.cmbiva.Text = ModMain.DevTaxNameSTR(3)
                    ElseIf AJ1 = 0 And AJ2 = 0 And AJ3 = 0 And AJ4 > 0 And AJ0 = 0 Then
                        NotaAjust.cmbiva.Text = ModMain.DevTaxNameSTR(4)
                    ElseIf AJ1 = 0 And AJ2 = 0 And AJ3 = 0 And AJ4 = 0 And AJ0 > 0 Then
                        NotaAjust.cmbiva.Text = ModMain.DevTaxNameSTR(0)
                    Else
                        NotaAjust.cmbiva.Enabled = True
                    End If
                End If

                PrepararParametrosDevol(lcondicion.Text)

                ' The dialog receives the invoice number, the order number, the sale total and the
                ' current note total.
                NotaAjust.lfact.Text = ldoc.Text
                NotaAjust.lblpedido.Text = lblpedido.Text
                NotaAjust.Label5.Text = lbltotalventa.Text
                NotaAjust.Label8.Text = LblTotalNota.Text

                ' Modal: the payment refresh below runs only after the dialog closes, so it
                ' reflects whatever the dialog changed.
                NotaAjust.ShowDialog()

                JorungarParPago()
                CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(ltipo.Text))
                SumaPagos()
            End If
        End If

    End Sub


    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Reuses the exit menu item so both controls share the same closing logic.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Exports only when there are lines and no return is in process, and only for invoices and
    ''' credit notes.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles tlexport.Click

        If db1.Rows.Count = 0 Or Db2.Rows.Count > 0 Then
            Exit Sub
        End If

        Dim i As Short

        If ltipo.Text = "FCT" Or ltipo.Text = "NCD" Then

            Dim f As New FolderBrowserDialog()
            f.RootFolder = Environment.SpecialFolder.MyComputer
            f.Reset()
            f.ShowDialog()
            ' Cancelling leaves SelectedPath empty, which VB treats as equal to Nothing, so the
            ' export stops.
            If f.SelectedPath = Nothing Then
                Exit Sub
            End If
            Dim p As String = f.SelectedPath
            ' A trailing backslash is added so a file name can be appended directly, as
            ' ExportFactura does with nfile.
            If p <> Nothing And Strings.Right(p, 1) <> "\" Then
                p = p & "\"
            End If
            If p <> Nothing Then
                If ExportarFacturita(p, ltipo.Text) = True Then
                    i += 1
                End If
            End If
            ' Success is confirmed with a message, but a failed export shows nothing.
            If i > 0 Then
                MsgBox("¡Exportado Satisfactoriamente en la Carpeta especificada!", vbInformation, "Exportado Satisfactoriamente")
            End If
        End If
    End Sub

End Class
