' Runs the document actions of the Emisiones form on the document already loaded: reprint,
' delivery guide, PDF and XML download, email sending, provider status query, a totals tooltip,
' and repricing of grid rows for a new exchange rate. Most handlers first check two things: the
' db1 grid must have rows, and the client label must not read "ANULADO". When UsingDigInvoice is
' set, downloads, email and status go through FctDigital with ImpFact, the type in ltipo, the
' number in ldoc and the control in lctrl. Otherwise the file made locally by PDFExport is used.
' ReajustarLosPreciosaxNewTasa rewrites grid prices and then calls AutosumaEmisiones to rebuild
' the totals.
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reprints using the pedido label as the key, not the visible document number in ldoc.
    ''' </summary>
    Private Sub ReimprimeDocumentoActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReimprimeDocumentoActualToolStripMenuItem.Click
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If
        ' Or evaluates both sides, so the reprint goes ahead only when db1 has at least one row
        ' and Db2 has none.
        If db1.Rows.Count = 0 Or Db2.Rows.Count > 0 Then Exit Sub
        ''
        ReimprimirDoc(lblpedido.Text, ltipo.Text)
        ''
    End Sub
    ''' <summary>
    ''' Prints a delivery guide for the current document. Annulled documents, credit notes (NCD) and
    ''' debit notes (NDB) are each turned away with their own message before the grid check.
    ''' </summary>
    Private Sub OrdenDeEntregaToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If
        If ltipo.Text = "NCD" Then
            MsgBox("¡Función No permitida para Notas de Credito!", MsgBoxStyle.Exclamation, "Orden de entrega")
            Exit Sub
        End If
        If ltipo.Text = "NDB" Then
            MsgBox("¡Función No permitida para Notas de Debito!", MsgBoxStyle.Exclamation, "Orden de entrega")
            Exit Sub
        End If
        ''
        If db1.Rows.Count = 0 Or Db2.Rows.Count > 0 Then Exit Sub
        Dim quesi As Short
        quesi = MsgBox("¿Desea utilizar el ultimo numero de Guía de Despacho?" & vbNewLine & "¡Pulse Si, Para Usarlo!" & vbNewLine & "¡Pulse No, Crear un Nuevo Numero!", vbQuestion + vbYesNo, "Imprimir Guía de Despacho")
        Dim Laxnum As Integer
        ' 6 is MsgBoxResult.Yes. Yes reuses the number held in NGuiaDespacho, and No passes 0 to
        ' GuiaDespachos.
        If quesi = 6 Then
            Laxnum = NGuiaDespacho
            Else
            Laxnum = 0
        End If
        dim vfacture as new Facturacion
        ' lbldir.Text fills two consecutive arguments and an empty string is passed before
        ' lblmensaje. The pedido label is converted with Val, so a non-numeric value becomes 0.
        vfacture.GuiaDespachos(Laxnum, tipoguia.ToString, ImpGuia.ToString, db1, lblcliente.Text, lblrif.Text, lbldir.Text, lbldir.Text, lbltel.Text, ldoc.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, "", lblmensaje.Text, Val(lblpedido.Text), False)
    End Sub
    ''' <summary>
    ''' With digital invoicing the PDF is downloaded from the provider. Otherwise PDFExport runs
    ''' with False, and a message appears only when it returns True.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado")
            Exit Sub
        End If
        ''
        If UsingDigInvoice Then
            PDFDownLoad(ldoc.Text, ltipo.Text)
        Else
            If PDFExport(lblpedido.Text, ltipo.Text, False) Then
                MsgBox("Documento PDF Satisfactorio en la Ruta especificada", MsgBoxStyle.Information, "Documento " & ltipo.Text & " " & ldoc.Text & "Satisfactorio")
            End If
        End If
        ''
    End Sub
    ''' <summary>
    ''' Loads a client's data into the form labels and returns True only when a record is found and
    ''' every label is filled. The search key is trimmed and has dots and hyphens removed, so
    ''' "J-12.345.678-9" becomes "J123456789" before it reaches ObtenerDatosdeClientes with op.
    ''' </summary>
    Friend Function PagosClienteAqui(bfind As String, op As Integer) As Boolean
        PagosClienteAqui = False
        ''
        If bfind = "" Then Exit Function
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")

        Dim Resultado As String
        Resultado = ObtenerDatosdeClientes(bfind, op)
        Try
            If Resultado <> "" Then
                lblextradatos.Text = ""
                ' The record is pipe-delimited, and field 23 is the highest index read, so it
                ' needs at least 24 fields. A shorter record throws inside the Try and returns
                ' False, but labels already assigned keep their new values.
                Dim spl() As String = Split(Resultado, "|")
                lblidcliente.Text = Val(spl(0))
                lblcliente.Text = spl(1)
                lblrif.Text = spl(2)
                lbldir.Text = spl(3)
                lbltel.Text = spl(4)
                lblemail.Text = spl(5)
                ' Fields 9 to 11 are numeric codes turned into display text by the Esther helpers.
                ' Val maps non-numeric text to 0.
                lbljuridica.Text = Esther.DevJuridicoSTR(CInt(Val(spl(9))))
                lblidentifica.Text = Esther.DevIdentificaSTR(CInt(Val(spl(10))))
                lblcontribuye.Text = Esther.DevContribuyeSTR(CInt(Val(spl(11))))
                lblextradatos.Text = spl(23)
                PagosClienteAqui = True
            Else
                PagosClienteAqui = False
            End If

        Catch ex As Exception
            PagosClienteAqui = False
        End Try
    End Function
    ''' <summary>
    ''' Needs grid rows and a document number in ldoc. If the user cancels the save dialog, the
    ''' function returns False without showing a message.
    ''' </summary>
    Friend Function PDFDownLoad(ndoc As String, eltipo As String) As Boolean
        PDFDownLoad = False
        If db1.Rows.Count = 0 Then Exit Function
        If ldoc.Text = "" Then Exit Function
        Dim save1 As New SaveFileDialog()
        save1.Title = "Descargar Documento en PDF"
        save1.Filter = "Archivo PDF(*.pdf) |*.pdf"

        Dim filename1 As String = ""
        Try
            ''
            If save1.ShowDialog() = DialogResult.OK Then
                filename1 = save1.FileName
            Else
                Exit Function
            End If
            ''
            Dim LaFacturaEnBytes As New FctDigital
            Dim Elres As Boolean
            ' The same call serves both downloads. Only the last argument, "pdf" here, selects the
            ' format, and the file is written to the path the user chose.
            Elres = LaFacturaEnBytes.Descargar_Documento(ImpFact.ToString, filename1, "", ltipo.Text, lctrl.Text, ldoc.Text, "pdf") 'OJOS CON EL LCTRL.TEXT, es el PDF o El XML
            ''
            If Elres Then
                MsgBox("Documento PDF Descargado Satisfactoriamente en la Ruta (" & filename1 & ")", MsgBoxStyle.Information, "Documento " & ldoc.Text & " Satisfactorio")
                PDFDownLoad = True
            Else
                PDFDownLoad = False
            End If

        Catch ex As Exception
            ' Any exception, from the dialog or the provider call, is shown to the user and turned
            ' into False.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Descargar Documento en PDF")
            PDFDownLoad = False
        End Try
        ''
    End Function
    ''' <summary>
    ''' Mirrors PDFDownLoad step for step. The only difference is that it asks the provider for the
    ''' "xml" format.
    ''' </summary>
    Friend Function XMLDownLoad(ndoc As String, eltipo As String) As Boolean
        XMLDownLoad = False
        If db1.Rows.Count = 0 Then Exit Function
        If ldoc.Text = "" Then Exit Function
        Dim save1 As New SaveFileDialog()
        save1.Title = "Descargar Documento en XML"
        save1.Filter = "Archivo PDF(*.xml) |*.xml"

        Dim filename1 As String = ""
        Try
            ''

            If save1.ShowDialog() = DialogResult.OK Then
                filename1 = save1.FileName
            Else
                Exit Function
            End If
            ''
            Dim LaFacturaEnXLM As New FctDigital
            Dim Elres As Boolean
            Elres = LaFacturaEnXLM.Descargar_Documento(ImpFact.ToString, filename1, "", ltipo.Text, lctrl.Text, ldoc.Text, "xml") 'OJOS CON EL LCTRL.TEXT, es el PDF o El XML
            ''
            If Elres Then
                MsgBox("Documento XML Descargado Satisfactoriamente en la Ruta (" & filename1 & ")", MsgBoxStyle.Information, "Documento " & ldoc.Text & " Satisfactorio")
                XMLDownLoad = True
            Else
                XMLDownLoad = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Descargar Documento en XML")
            XMLDownLoad = False
        End Try
        ''
    End Function
    ''' <summary>
    ''' XML download exists only under digital invoicing. Without it the user just gets a
    ''' not-available message.
    ''' </summary>
    Private Sub Tlxml_Click(sender As Object, e As EventArgs)
        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento ya está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        ''
        If UsingDigInvoice Then
            XMLDownLoad(ldoc.Text, ltipo.Text)
        Else
            MsgBox("¡Proceso No Disponible!", MsgBoxStyle.Exclamation, "No Disponible")
        End If

    End Sub

    ''' <summary>
    ''' Sends the current document by email and requires a client address in lblemail. With digital
    ''' invoicing the provider sends it directly. Otherwise the local PDF is attached through the
    ''' enviarcorreo dialog.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento ya está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        ''
        If lblemail.Text = "" Then
            MsgBox("¡El Cliente no tiene un correo definido!", MsgBoxStyle.Exclamation, "Sin Correo especificado")
            Exit Sub
        End If
        ''
        If UsingDigInvoice Then
            Dim LaFacturaEnBytes As New FctDigital
            Dim Elres As Boolean
            Elres = LaFacturaEnBytes.EnvairDocumentoDigEmail(ImpFact.ToString, ltipo.Text, ldoc.Text, lctrl.Text, lblemail.Text, "") 'OJOS CON EL LCTRL.TEXT, es el PDF o El XML
            If Elres Then
                MsgBox("Documento enviado Satisfactoriamente", MsgBoxStyle.Information, "Procesado satisfactoriamente")
            Else
                MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "Error al procesar el envío")
            End If
            ' Stops here so a digital send never also falls into the local PDF path below.
            Exit Sub
            ''
        End If
        ''
        If PDFExport(lblpedido.Text, ltipo.Text, True) Then
            ' PDFExport with True is expected to leave the file at RutaLocal plus type plus pedido
            ' plus ".pdf". For example, "C:\docs\", "FAC" and "125" give "C:\docs\FAC125.pdf". The
            ' dialog opens only if that file exists.
            If My.Computer.FileSystem.FileExists(RutaLocal.ToString & ltipo.Text & lblpedido.Text & ".pdf") Then
                enviarcorreo.TextBox1.Text = NombreEmpresa.ToString & "Le ha enviado el Documento " & ltipo.Text & " " & ldoc.Text & " "
                enviarcorreo.TextBox2.Text = RutaLocal.ToString & ltipo.Text & lblpedido.Text & ".pdf"
                ' The body repeats the subject, then adds the company's RIF and phone on separate
                ' lines.
                enviarcorreo.TextBox3.Text = NombreEmpresa.ToString & "Le ha enviado el Documento " & ltipo.Text & " " & ldoc.Text & " " & vbNewLine & RifEmpresa.ToString & vbNewLine & TelEmpresa.ToString & vbNewLine
                enviarcorreo.txtrecip.Focus()
                enviarcorreo.ShowDialog()
            Else
                MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        Else
            MsgBox("¡Imposible enviar el documento!", MsgBoxStyle.Exclamation, "Enviar Documento")
            Exit Sub
        End If
    End Sub
    ''CONSULTA DE ESTADO DEL DOCUMENTO EN EL PROVEEDOR.
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles tlstatus.Click
        ' Asks the provider for the document's status through EstadoDocumento. This works only
        ' under digital invoicing.
        If db1.Rows.Count = 0 Then Exit Sub
        If lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento ya está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
            Exit Sub
        End If
        ''
        If UsingDigInvoice Then
            Dim LaFacturaEnBytes As New FctDigital
            Dim Retorno As String
            Retorno = LaFacturaEnBytes.EstadoDocumento(ImpFact.ToString, ldoc.Text, ltipo.Text)
        Else
            MsgBox("¡Proceso no definido en este momento!", MsgBoxStyle.Exclamation, "No procesado")
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the tooltip text on every hover, so it always shows the labels' current values.
    ''' Each amount line is added only when Val of its label is above zero.
    ''' </summary>
    Private Sub LinkLabel1_MouseHover(sender As Object, e As EventArgs) Handles LinkLabel1.MouseHover
        Dim elmessage As New System.Text.StringBuilder
        If Val(lbltotalarticulos.Text) > 0 Then elmessage.Append("Total Articulos en documento " & My_Formati(lbltotalarticulos.Text, decTot, 0) & vbNewLine)
        If Val(lbltotalarticulos.Text) > 0 Then elmessage.Append("Total Renglones " & lblrenglon.Text & vbNewLine)
        elmessage.Append("Descuentos por Productos (" & lbldespro.Text & ") " & Mone.ToString & " " & My_Formati(lbldesprotot.Text, decTot, 0) & vbNewLine)
        elmessage.Append("Sub Total " & Mone.ToString & " " & My_Formati(LBLSUBtotal.Text, decTot, 0) & vbNewLine)
        If PvpEnOtraMOneda Then
            ' The second-currency subtotal is worked out from the subtotal label and
            ' lbltasacambio1 by PriceInDifMoneyDownS.
            elmessage.Append("Sub Total en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(LBLSUBtotal.Text, lbltasacambio1.Text), decTot, 1) & vbNewLine)
        End If
        ' Up to three rated tax bases, lblb1 to lblb3, each add a base line and a tax line
        ' labelled with Iva1 to Iva3. lblb4 adds a single total under the name from
        ' DevTaxNameSTR(4).
        If Val(lblb1.Text) > 0 Then elmessage.Append("Base imp. a " & Format(Iva1, "00") & " % " & Mone.ToString & " " & My_Formati(lblb1.Text, decTot, 0) & vbNewLine)
        If Val(lblb1.Text) > 0 Then elmessage.Append(IVApais.ToString & "  " & Format(Iva1, "00") & " % " & Mone.ToString & " " & My_Formati(lbli1.Text, decTot, 1) & vbNewLine)
        If Val(lblb2.Text) > 0 Then elmessage.Append("Base imp. a " & Format(Iva2, "00") & " % " & Mone.ToString & " " & My_Formati(lblb2.Text, decTot, 1) & vbNewLine)
        If Val(lblb2.Text) > 0 Then elmessage.Append(IVApais.ToString & "  " & Format(Iva2, "00") & " % " & Mone.ToString & " " & My_Formati(lbli2.Text, decTot, 1) & vbNewLine)
        If Val(lblb3.Text) > 0 Then elmessage.Append("Base imp. a " & Format(Iva3, "00") & " % " & Mone.ToString & " " & My_Formati(lblb3.Text, decTot, 1) & vbNewLine)
        If Val(lblb3.Text) > 0 Then elmessage.Append(IVApais.ToString & "  " & Format(Iva3, "00") & " % " & Mone.ToString & " " & My_Formati(lbli3.Text, decTot, 1) & vbNewLine)
        If Val(lblb4.Text) > 0 Then elmessage.Append("Total " & DevTaxNameSTR(4) & " % " & Mone.ToString & " " & My_Formati(lblb4.Text, decTot, 1) & vbNewLine)
        If Val(lblex.Text) > 0 Then elmessage.Append("Exento      " & Mone.ToString & " " & My_Formati(lblex.Text, decTot, 0) & vbNewLine)
        If Val(lbligtf.Text) > 0 Then elmessage.Append("B.i IGTF 3% " & Mone.ToString & " " & My_Formati(lbligtf.Text, decTot, 0) & vbNewLine)
        ' The IGTF amount is calculated from the IGTF base label by DevCalculoTotalIGTF and is not
        ' read from a label.
        If Val(lbligtf.Text) > 0 Then elmessage.Append("IGTF " & Mone.ToString & " " & My_Formati(DevCalculoTotalIGTF(lbligtf.Text), decTot, 1) & vbNewLine)
        elmessage.Append("Total en " & Mone.ToString & " " & lbltotalventa.Text & vbNewLine)
        If PvpEnOtraMOneda Then
            elmessage.Append("Total en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lbltotalventa.Text, lbltasacambio1.Text), decTot, 1) & vbNewLine)
        End If
        ' The billing-currency line appears only when lblmoneda differs from the base currency
        ' Mone. When the billing currency is Monex1, the total stored in lblhidemone is added.
        If Not lblmoneda.Text = Mone.ToString Then
            elmessage.Append("Moneda Para Facturar " & lblmoneda.Text & vbNewLine)
            If lblmoneda.Text = Monex1.ToString Then
                elmessage.Append("Total en " & lblmoneda.Text & "  " & lblhidemone.Text & vbNewLine)
            End If
        End If
        tpl1.SetToolTip(LinkLabel1, elmessage.ToString)
        tpl1.ToolTipTitle = "Detalle de Totales y Monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub
    ''' <summary>
    ''' Reprices every grid row from the old exchange rate to Ntasa and returns False without
    ''' changes when Ntasa is zero or negative. For example, a column-3 price of 400 at an old rate
    ''' of 40 becomes 10, then 500 at a new rate of 50. With 2 in column 0, column 4 becomes 1000.
    ''' </summary>
    Private Function ReajustarLosPreciosaxNewTasa(Noldtasa As Double, Ntasa As Double) As Boolean
        ReajustarLosPreciosaxNewTasa = False
        If Ntasa <= 0 Then Exit Function
        For I As Integer = 0 To db1.Rows.Count - 1
            Dim vpreciodiv As Double = 0
            Dim vpreciounidad As Double = 0
            ' Cells that are not numeric count as 0 for this row's calculation.
            If IsNumeric(db1.Item(3, I).Value) Then vpreciodiv = db1.Item(3, I).Value
            If IsNumeric(db1.Item(0, I).Value) Then vpreciounidad = db1.Item(0, I).Value
            'Aqui dividimos el precio del articulo entre la Vieja tasa para saber su precio en "dolares" y luego lo multiplicamos por la nueva tasa.
            vpreciodiv = My_Formati(vpreciodiv / Noldtasa, decTot, 0)
            ' Every intermediate step is rounded through My_Formati with decTot, so the result can
            ' differ slightly from a single unrounded calculation.
            vpreciodiv = My_Formati(vpreciodiv * Ntasa, decTot, 0)
            db1.Item(3, I).Value = My_Formati(vpreciodiv, decTot, 0)
            vpreciodiv = My_Formati(vpreciodiv * vpreciounidad, decTot, 0)
            db1.Item(4, I).Value = My_Formati(vpreciodiv, decTot, 0)

        Next
        ' Stores the new rate. It is copied into lbltasacambio1 only when billing is in Monex1,
        ' which keeps the tooltip conversions in step with the grid.
        lblvtasaCambioX.Text = My_Formati(Ntasa, decTot, 0)
        If lblmoneda.Text = Monex1.ToString Then lbltasacambio1.Text = lblvtasaCambioX.Text
        ' Totals are recalculated only after all rows have been rewritten, so the summary labels
        ' match the new prices.
        AutosumaEmisiones()
        ReajustarLosPreciosaxNewTasa = True
    End Function

End Class
