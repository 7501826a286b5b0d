''' <summary>
''' Calse para buscar productos o servicios en Documentos
''' </summary>
Public Class FindInDocs
#Region "Variables"
    ''' <summary>
    ''' Index of the grid row picked last by a click or a key release. Proceder reads it to choose
    ''' which document to open.
    ''' </summary>
    Dim SlRow As Int32
#End Region
#Region "Formulario"
    ''' <summary>
    ''' Closes the form and then disposes it, so the next time the form is opened it comes from a
    ''' new instance.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Turns the export, print and PDF tools on or off together. ToFindHere passes True once a
    ''' search has added at least one result row.
    ''' </summary>
    Public Sub Localclear(falsep As Boolean)
        tlexports.Enabled = falsep
        tlprint.Enabled = falsep
        btnpdf.Enabled = falsep
    End Sub
    Private Sub tlfind_Click(sender As Object, e As EventArgs) Handles tlfind.Click
        If lblestado.Text = "Todos" Then txtbusqueda.Text = ""
        ToFindHere(txtbusqueda.Text, RventasNew.Db1)
    End Sub
    ''' <summary>
    ''' Rebuilds the result grid and queries the sale lines of each listed document in turn. It
    ''' counts the documents that returned at least one line. After that it refreshes the totals
    ''' and, only when something was found, turns department ids into names and enables the output
    ''' tools.
    ''' </summary>
    Private Sub ToFindHere(nfile As String, dbgrid As DataGridView)
        PrepararLugar()
        Dim I, Contado As Int32
        For I = 0 To dbgrid.Rows.Count - 1
            ' Only rows whose type column holds one of these four document codes are searched.
            ' Every other row of the source grid is skipped.
            If dbgrid.Item(1, I).Value = "FCT" Or dbgrid.Item(1, I).Value = "NCD" Or dbgrid.Item(1, I).Value = "NDB" Or dbgrid.Item(1, I).Value = "NTE" Then
                ' Copies source columns 0, 1, 2, 3, 5, 6 and 30. The first six fill result columns
                ' 0 to 5, and the last fills result column 12 (Tasa Cambio) of each line added for
                ' this document.
                Dim Lparameters() As String = {dbgrid.Item(0, I).Value, dbgrid.Item(1, I).Value, dbgrid.Item(2, I).Value, dbgrid.Item(3, I).Value, dbgrid.Item(5, I).Value, dbgrid.Item(6, I).Value, dbgrid.Item(30, I).Value}
                ' Passes source column 2 as the order number, column 1 as the document type and
                ' column 0 as the date.
                If RevisarFolder(nfile, dbgrid.Item(2, I).Value, dbgrid.Item(1, I).Value, dbgrid.Item(0, I).Value, Lparameters) = True Then
                    Contado = Contado + 1
                End If
            End If
        Next
        ' Runs even when nothing was found, so the total labels from an earlier search are
        ' cleared.
        SumarTodos()
        If Contado > 0 Then
            Dim J As Int32
            For J = 0 To db1.RowCount - 1
                ' Column 11 holds the numeric dv_iddeparta value that RevisarFolder stored. The
                ' IsNumeric check leaves cells that already hold text alone.
                If IsNumeric(db1.Item(11, J).Value) Then
                    db1.Item(11, J).Value = DevolverDepartayMarcaSTR(0, Val(db1.Item(11, J).Value))
                End If
            Next
            Localclear(True)
        End If
    End Sub
    ''' <summary>
    ''' Clears the grid and defines 13 columns, with the integer argument used as each column's
    ''' name. The date column shows month first when EF_fechas accepts the main form's date text,
    ''' and day first otherwise.
    ''' </summary>
    Friend Function PrepararLugar() As Boolean
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Tipo")
        db1.Columns.Add(2, "Pedido")
        db1.Columns.Add(3, "N. Doc.")
        db1.Columns.Add(4, "Razon Social")
        db1.Columns.Add(5, IDpais.ToString)
        db1.Columns.Add(6, "Codigo")
        db1.Columns.Add(7, "Descripción")
        db1.Columns.Add(8, "Cantidad")
        db1.Columns.Add(9, "Precio Unitario")
        db1.Columns.Add(10, "Total")
        db1.Columns.Add(11, "Departamento")
        db1.Columns.Add(12, "Tasa Cambio")
        db1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        If EF_fechas(Main.lblfecaja.Text) = True Then
            db1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            db1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
    End Function
    ''' <summary>
    ''' Opens the connection and selects the docventas lines of one document, matched by order
    ''' number, date and type code. The lines can be narrowed further by category and by product
    ''' code. It adds one grid row per line and returns True only if a row was added. It returns
    ''' False if the connection fails, no line matches or an exception is raised.
    ''' </summary>
    Private Function RevisarFolder(Especifico As String, Nfile As String, Ante As String, Ndate As String, Lparameters As String()) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            RevisarFolder = False
            Exit Function
        End If
        ' The numeric type code for the document is concatenated straight into the SQL text, while
        ' order number, date and code travel as parameters.
        Dim Dev1 As Integer = DevTipoDocumentoSoloPagosByte(Ante)
        Dim vr1, Vr2, cpv, folderxbool As String
        cpv = lblestado.Text
        ' The category filter uses dv_cce: values below 4 count as products and values above 3 as
        ' services. Any other mode adds no filter.
        Select Case cpv
            Case "Productos"
                vr1 = " And dv_cce<4"
            Case "Servicios"
                vr1 = " And dv_cce>3"
            Case Else
                vr1 = ""
        End Select
        Vr2 = ""
        ' The @code placeholder and its parameter are both added under the same condition, so the
        ' SQL text and the parameter list always agree.
        If Especifico <> "" Then
            Vr2 = " and dv_code=@code"
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select * from docventas where dv_idpedido=@pedido" &
            " and dv_dateseals=@fecha and dv_freenow=" & Dev1 & vr1 & Vr2 & ";"
        MyCommand.Parameters.AddWithValue("@pedido", Nfile)
        ' The grid's date text is converted to year-month-day form before it is compared with
        ' dv_dateseals.
        MyCommand.Parameters.AddWithValue("@fecha", FechaFormatedYMD(Ndate))
        If Especifico <> "" Then MyCommand.Parameters.AddWithValue("@code", Especifico)

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            folderxbool = ""
            Dim save, epno As Integer
            epno = 0
            If MyData.Rows.Count > 0 Then
                For save = 0 To MyData.Rows.Count - 1
                    Dim ParValoresUnicos(24) As String
                    Dim Qty, PriceUni, Totian As Double
                    ' Stored numbers go through Reemplazardecimales before any arithmetic is done
                    ' on them.
                    Qty = Reemplazardecimales(MyData.Rows(save).Item("dv_qty").ToString)
                    ParValoresUnicos(0) = Qty
                    ParValoresUnicos(1) = MyData.Rows(save).Item("dv_code").ToString
                    ParValoresUnicos(2) = MyData.Rows(save).Item("dv_details").ToString
                    PriceUni = Reemplazardecimales(MyData.Rows(save).Item("dv_priceunit").ToString)
                    ' The line total is the unit price times the quantity, passed through
                    ' My_Formati with decTot. For example, quantity 3 at price 2.50 gives 7.50.
                    Totian = My_Formati(PriceUni * Qty, decTot, 0)
                    ParValoresUnicos(3) = My_Formati(PriceUni, decTot, 1)
                    ParValoresUnicos(4) = My_Formati(Totian, decTot, 1)
                    Dim idtax, idm, idd As Integer
                    Dim valorIVA As Double
                    idtax = Val(MyData.Rows(save).Item("dv_taxid").ToString)
                    idm = Val(MyData.Rows(save).Item("dv_medida").ToString)
                    idd = Val(MyData.Rows(save).Item("dv_iddeparta").ToString)
                    ParValoresUnicos(5) = DevTaxNameSTR(idtax)
                    ' The rate is first looked up from the tax name. A numeric dv_taxvalue stored
                    ' on the line replaces it.
                    valorIVA = DevTaxNowValorDbl(ParValoresUnicos(5))
                    If IsNumeric(Reemplazardecimales(MyData.Rows(save).Item("dv_taxvalue").ToString)) = True Then
                        valorIVA = Reemplazardecimales(MyData.Rows(save).Item("dv_taxvalue").ToString)
                    End If
                    ParValoresUnicos(6) = DevUniMedidaStr(idm)
                    ParValoresUnicos(8) = idd
                    ParValoresUnicos(7) = ""
                    Dim vcos As Double = Reemplazardecimales(MyData.Rows(save).Item("dv_costo").ToString)
                    ParValoresUnicos(11) = My_Formati(vcos, decTot, 1)
                    Dim TotalIVA As Double = 0
                    TotalIVA = My_Formati(ParValoresUnicos(4) * Format(valorIVA, "00.00") / 100, decTot, 0)
                    epno = epno + 1
                    ' Row layout: the six document header fields, then code, description,
                    ' quantity, unit price, line total, the department id and the exchange rate.
                    db1.Rows.Add(Lparameters(0), Lparameters(1), Lparameters(2), Lparameters(3), Lparameters(4), Lparameters(5), ParValoresUnicos(1), ParValoresUnicos(2), ParValoresUnicos(0), ParValoresUnicos(3), ParValoresUnicos(4), idd, Lparameters(6))
                Next
            End If
            CN_Close(CoN)
            ' epno counts the rows added for this document, so an empty result gives False.
            If epno > 0 Then Return True
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Only runs when the grid has rows. It passes the grid, a title built from the mode, the
    ''' chosen path and vbTab to ExportarReporteS, and reports either the result or the exception
    ''' text.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles tlexports.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim Exportar1 As SaveFileDialog = New SaveFileDialog()
        Exportar1.Title = "Exportar Informe de " & lblestado.Text
        Exportar1.Filter = "Archivo Excel (*.xls) |*.xls"
        Try
            If Exportar1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(db1, lblestado.Text & " en Documentos", Exportar1.FileName, "", vbTab, True) = True Then
                    MsgBox("¡Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información! " & ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try
    End Sub
    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles tlprint.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' Only layout 0 is defined. Its twelve-entry arrays cover grid columns 0 to 11. vj is vi
    ''' shifted right by one and starts at 0. The footer texts in vt take the item count, the
    ''' quantity total and the gross total from the labels that SumarTodos fills.
    ''' </summary>
    Sub Imprimirtodos(ByVal il As Int16, ByVal iNorma As Boolean)
        Dim vw(11), vi(11), vj(11), VJ1(11) As Int32
        Dim vt(11) As String
        Dim Modifywidth As Boolean = False
        Dim Imprimir1 As New OpcionPrint
        Select Case il
            Case 0
                vw = New Int32() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11}
                vi = New Int32() {70, 50, 50, 50, 150, 80, 100, 150, 80, 100, 100, 80}
                vj = New Int32() {0, 70, 50, 50, 50, 150, 80, 100, 150, 80, 100, 100}
                VJ1 = New Int32() {0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 0}
                vt = New String(11) {"", "Totales", lblp1.Text & " - Items", "", "", "", "", "", lblp2.Text, "", lblp3.Text, ""}
                Dim Vanchos() As Int32 = New Int32() {70, 50, 50, 50, 150, 80, 100, 150, 80, 100, 100, 80}
                Imprimir1.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, Me.Text, "", 6, 7, False, vw, vi, vj, VJ1, vt, Vanchos, 0, True)
        End Select
    End Sub
    ''' <summary>
    ''' Writes columns 0, 1, 2 and 4 to 9 to the PDF, leaving out the document number, the line
    ''' total, the department and the rate. The last two listed columns (quantity and unit price)
    ''' get justification 1.
    ''' </summary>
    Private Sub btnpdf_Click(sender As Object, e As EventArgs) Handles btnpdf.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim Exportar1 As SaveFileDialog = New SaveFileDialog()
        Exportar1.Title = "Exportar Informe con Resultados"
        Exportar1.Filter = "Archivo de Adobe (*.pdf) |*.pdf"
        Try
            If Exportar1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim GeneraPdf As New dPdf()
                Dim Seleccion As String = Exportar1.FileName
                Dim iColumnas() As Int32 = {0, 1, 2, 4, 5, 6, 7, 8, 9}
                Dim wdColum() As Integer = {15, 15, 15, 20, 15, 20, 30, 15, 15}
                Dim iJusti() As Integer = {0, 0, 0, 0, 0, 0, 0, 1, 1}
                Dim WidJust() As Integer = {20, 40, 20, 40, 100, 50, 50, 180, 50}
                If GeneraPdf.PDFListadosFiles(False, Seleccion, db1, "Listados de " & lblestado.Text & " (" & txtbusqueda.Text & ") en Rango ", "", 8, 7, iColumnas, wdColum, iJusti, WidJust) = True Then
                    MsgBox("¡Creado Satisfactoriamente!" & vbCrLf & "Ruta:" & Seleccion, MsgBoxStyle.Information, "Exportado en PDF")
                End If
            End If
        Catch ex As Exception
            MsgBox("No se pudo crear el documento PDF: " & ex.Message, MsgBoxStyle.Critical, "Documento PDF")
        End Try
    End Sub
    ''' <summary>
    ''' Remembers the current row for a later double-click.
    ''' </summary>
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count < 1 Then Exit Sub
        SlRow = db1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Keeps SlRow in step when the selection moves with the keyboard.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count < 1 Then Exit Sub
        SlRow = db1.CurrentRow.Index
    End Sub
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count < 1 Then Exit Sub
        Proceder()
    End Sub
    ''' <summary>
    ''' Enter opens the selected document, the same as a double-click.
    ''' </summary>
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count < 1 Then Exit Sub
        If e.KeyChar = Chr(Keys.Enter) Then Proceder()
    End Sub
    ''' <summary>
    ''' Sets the mode that makes tlfind clear the search text and RevisarFolder drop the category
    ''' filter.
    ''' </summary>
    Private Sub TodosLosSerialesEnElRangoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles TodosLosSerialesEnElRangoToolStripMenuItem.Click
        lblestado.Text = "Todos"
    End Sub
    Private Sub UnSerialEspecificoEnElRangoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles UnSerialEspecificoEnElRangoToolStripMenuItem.Click
        ' Sets product mode (dv_cce below 4).
        lblestado.Text = "Productos"
    End Sub
    Private Sub ServiciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ServiciosToolStripMenuItem.Click
        ' Sets service mode (dv_cce above 3).
        lblestado.Text = "Servicios"
    End Sub
    ''' <summary>
    ''' Routes the toolbar exit through the menu item, so both close the form the same way.
    ''' </summary>
    Private Sub tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Reads the type, order number, document number and date from row SlRow. Only the four
    ''' searchable types can be opened, and the Emisiones form is shown modally once
    ''' MostrarMyDocumento succeeds.
    ''' </summary>
    Private Sub Proceder()
        If db1.Rows.Count < 1 Then Exit Sub
        Dim EnValor As String

        EnValor = db1.Item(1, SlRow).Value

        If EnValor = "FCT" Or EnValor = "NCD" Or EnValor = "NDB" Or EnValor = "NTE" Then
            If MostrarMyDocumento(db1.Item(2, SlRow).Value, db1.Item(3, SlRow).Value, EnValor, db1.Item(0, SlRow).Value, False, 1) = True Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar el Documento seleccionado!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        Else
            MsgBox("¡No se puede mostrar este tipo de documento!", MsgBoxStyle.Exclamation, "Formato incompatible")
        End If
    End Sub
    ''' <summary>
    ''' Blanks every total label first and leaves them blank when the grid is empty. Otherwise it
    ''' sums the quantity, line total and exchange-rate columns. Non-numeric cells add nothing, but
    ''' they still count in the divisor used for the average.
    ''' </summary>
    Private Sub SumarTodos()
        lbl1.Text = ""
        lbl2.Text = ""
        lbl3.Text = ""
        lbl4.Text = ""
        lbl5.Text = ""
        lblp1.Text = ""
        lblp2.Text = ""
        lblp3.Text = ""
        lblp4.Text = ""
        lblp5.Text = ""
        If db1.RowCount = 0 Then Exit Sub
        Dim vsumas(5) As Double
        Dim I As Integer
        Dim PromInt As Double
        For I = 0 To db1.RowCount - 1
            If IsNumeric(db1.Item(8, I).Value) Then vsumas(0) += db1.Item(8, I).Value
            If IsNumeric(db1.Item(10, I).Value) Then vsumas(1) += db1.Item(10, I).Value
            If IsNumeric(db1.Item(12, I).Value) Then vsumas(2) += db1.Item(12, I).Value
        Next
        ' Average rate = rate sum / row count. For example, two rows with rates 10 and 12 give 11.
        ' That average then converts the gross total with PriceInDifMoneyDownS.
        PromInt = vsumas(2) / db1.RowCount

        lbl1.Text = "Items"
        lbl2.Text = "Cantidades"
        lbl3.Text = "Total Bruto " & Mone.ToString
        lbl4.Text = "Total Bruto " & Monex1.ToString
        lbl5.Text = "T. Cambio Promedio"
        lblp1.Text = db1.RowCount
        lblp2.Text = vsumas(0)
        lblp3.Text = My_Formati(vsumas(1), decTot, 1)
        lblp4.Text = My_Formati(PriceInDifMoneyDownS(vsumas(1), PromInt), decTot, 1)
        lblp5.Text = My_Formati(PromInt, decTot, 1)
    End Sub
    ''' <summary>
    ''' Resets the total labels when the form loads, and fills them if the grid already holds rows.
    ''' </summary>
    Private Sub FindInDocs_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SumarTodos()
    End Sub
End Class
